' Defines the XML shapes for a single SOAP call: a request message, a response message, and the
' records the response carries. visualizzaPrescrittoResponse holds one
' VisualizzaPrescrittoRicevuta. Its scalar members are plain strings, and its four arrays hold
' dettaglioPrescrizioneType, erroreRicettaType, comunicazioneType and notaType items. When a reply
' is read, XmlSerializer builds each object and assigns its members through the property setters.
' Each setter stores the value and then raises PropertyChanged with the property's own name. No
' type here parses, validates or converts data, and Option Strict Off lets this file use implicit
' narrowing conversions and late binding.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Xml.Serialization

Namespace wsVisualizzaPrescritto
    
    ''' <summary>
    ''' Each notaType instance becomes one item of VisualizzaPrescrittoRicevuta.ElencoNota. XmlType
    ''' places the class's child elements in the shared data namespace, so elements arriving in any
    ''' other namespace do not bind and the matching properties stay Nothing. DebuggerStepThrough
    ''' makes the debugger step over these accessors instead of into them. DesignerCategory("code")
    ''' opens the file in the code editor rather than a designer.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tipodati.xsd.dem.sanita.finanze.it")>  _
    Public Class notaType
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Backing store for progrPresc. It stays Nothing until the serializer or a caller assigns
        ''' it, so a missing element shows up as Nothing, not as an empty string.
        ''' </summary>
        Private progrPrescField As String
        
        Private codProdPrestField As String
        
        Private tipoAmbulatorioField As String
        
        ''' <summary>
        ''' Order fixes this element's position in the serialized sequence. Once any member of a
        ''' class carries an Order, XmlSerializer requires one on every element member. A new member
        ''' here therefore needs its own value, such as 3, placed after tipoAmbulatorio.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property progrPresc() As String
            Get
                Return Me.progrPrescField
            End Get
            Set
                ' The field is written before the event is raised, so a handler that reads
                ' progrPresc back sees the new value. No comparison with the old value is made:
                ' assigning the same string again still raises the event.
                Me.progrPrescField = value
                Me.RaisePropertyChanged("progrPresc")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property codProdPrest() As String
            Get
                Return Me.codProdPrestField
            End Get
            Set
                Me.codProdPrestField = value
                Me.RaisePropertyChanged("codProdPrest")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property tipoAmbulatorio() As String
            Get
                Return Me.tipoAmbulatorioField
            End Get
            Set
                ' Only the field for this one property changes, so the other two members of the
                ' note keep their values and raise nothing.
                Me.tipoAmbulatorioField = value
                Me.RaisePropertyChanged("tipoAmbulatorio")
            End Set
        End Property
        
        ''' <summary>
        ''' Implements INotifyPropertyChanged so that binding clients can observe edits. Only
        ''' RaisePropertyChanged raises it, so writing a backing field directly bypasses every
        ''' listener.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Creates a new PropertyChangedEventArgs on each call and passes the name through
        ''' unchecked. The name must equal the property name exactly, or listeners that filter by
        ''' name miss the change. In VB, RaiseEvent does nothing when no handler is attached, which
        ''' is the state of a fresh object while the serializer fills it.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Each comunicazioneType instance becomes one item of ElencoComunicazioni. It has two text
    ''' elements, written as codice and then messaggio, in the shared data namespace. Its change
    ''' notification works exactly as in notaType.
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
        ''' The element name comes from the property name as spelled, because no ElementName is
        ''' given. Renaming codice changes which element is read and written.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property codice() As String
            Get
                Return Me.codiceField
            End Get
            Set
                ' The value is kept as the raw string. A code such as "01" keeps its leading zero
                ' because nothing converts it to a number.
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
                ' Assigning Nothing is allowed and still raises the event. A later serialization
                ' then leaves the messaggio element out.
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
    ''' Each erroreRicettaType instance becomes one item of ElencoErroriRicette. It holds four text
    ''' elements in the order codEsito, esito, progPresc, tipoErrore. The class enforces no relation
    ''' between these values; callers interpret them.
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
        
        ''' <summary>
        ''' This element is named progPresc, while notaType uses progrPresc. Each property binds
        ''' only to an element with exactly its own spelling, so the two names cannot be swapped
        ''' between classes.
        ''' </summary>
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
        
        ''' <summary>
        ''' Order 3 makes tipoErrore the last child of each error record, after progPresc.
        ''' </summary>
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
    ''' Each dettaglioPrescrizioneType instance becomes one DettaglioPrescrizione item. It carries
    ''' nineteen text elements at Order 0 through 18. Values such as quantita and numeroNota stay
    ''' strings, so any numeric use needs parsing by the caller, and that parsing must allow for
    ''' Nothing when an element is absent.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tipodati.xsd.dem.sanita.finanze.it")>  _
    Public Class dettaglioPrescrizioneType
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' codProdPrest also appears in notaType. The two classes hold separate copies, and nothing
        ''' in this code links a note to a detail line through this value.
        ''' </summary>
        Private codProdPrestField As String
        
        Private descrProdPrestField As String
        
        Private codGruppoEquivalField As String
        
        Private descrGruppoEquivalField As String
        
        Private testoLiberoField As String
        
        Private descrTestoLiberoNoteField As String
        
        Private nonSostField As String
        
        Private motivazNoteField As String
        
        Private codMotivazioneField As String
        
        Private notaProdField As String
        
        ''' <summary>
        ''' Held as text. A value like "2" must be converted by the caller, and the conversion must
        ''' tolerate Nothing and non-numeric text, because nothing is checked on assignment.
        ''' </summary>
        Private quantitaField As String
        
        Private prescrizione1Field As String
        
        Private prescrizione2Field As String
        
        Private codCatalogoPrescrField As String
        
        Private tipoAccessoField As String
        
        Private numeroNotaField As String
        
        Private condErogabilitaField As String
        
        Private approprPrescrittivaField As String
        
        Private patologiaField As String
        
        ''' <summary>
        ''' Order values in this class run from 0 to 18 without gaps. The serializer writes elements
        ''' in ascending Order, so inserting a member in the middle means renumbering the later
        ''' members to keep the sequence the service uses.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property codProdPrest() As String
            Get
                Return Me.codProdPrestField
            End Get
            Set
                Me.codProdPrestField = value
                Me.RaisePropertyChanged("codProdPrest")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property descrProdPrest() As String
            Get
                Return Me.descrProdPrestField
            End Get
            Set
                Me.descrProdPrestField = value
                Me.RaisePropertyChanged("descrProdPrest")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property codGruppoEquival() As String
            Get
                Return Me.codGruppoEquivalField
            End Get
            Set
                Me.codGruppoEquivalField = value
                Me.RaisePropertyChanged("codGruppoEquival")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property descrGruppoEquival() As String
            Get
                Return Me.descrGruppoEquivalField
            End Get
            Set
                Me.descrGruppoEquivalField = value
                Me.RaisePropertyChanged("descrGruppoEquival")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property testoLibero() As String
            Get
                Return Me.testoLiberoField
            End Get
            Set
                Me.testoLiberoField = value
                Me.RaisePropertyChanged("testoLibero")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property descrTestoLiberoNote() As String
            Get
                Return Me.descrTestoLiberoNoteField
            End Get
            Set
                Me.descrTestoLiberoNoteField = value
                Me.RaisePropertyChanged("descrTestoLiberoNote")
            End Set
        End Property
        
        ''' <summary>
        ''' Stored as the received text. No boolean conversion happens, so callers compare strings
        ''' and must allow for Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property nonSost() As String
            Get
                Return Me.nonSostField
            End Get
            Set
                Me.nonSostField = value
                Me.RaisePropertyChanged("nonSost")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
        Public Property motivazNote() As String
            Get
                Return Me.motivazNoteField
            End Get
            Set
                Me.motivazNoteField = value
                Me.RaisePropertyChanged("motivazNote")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=8)>  _
        Public Property codMotivazione() As String
            Get
                Return Me.codMotivazioneField
            End Get
            Set
                Me.codMotivazioneField = value
                Me.RaisePropertyChanged("codMotivazione")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=9)>  _
        Public Property notaProd() As String
            Get
                Return Me.notaProdField
            End Get
            Set
                Me.notaProdField = value
                Me.RaisePropertyChanged("notaProd")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=10)>  _
        Public Property quantita() As String
            Get
                Return Me.quantitaField
            End Get
            Set
                Me.quantitaField = value
                Me.RaisePropertyChanged("quantita")
            End Set
        End Property
        
        ''' <summary>
        ''' prescrizione1 and prescrizione2 are independent elements at Order 11 and 12. Setting one
        ''' never touches the other.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=11)>  _
        Public Property prescrizione1() As String
            Get
                Return Me.prescrizione1Field
            End Get
            Set
                Me.prescrizione1Field = value
                Me.RaisePropertyChanged("prescrizione1")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=12)>  _
        Public Property prescrizione2() As String
            Get
                Return Me.prescrizione2Field
            End Get
            Set
                Me.prescrizione2Field = value
                Me.RaisePropertyChanged("prescrizione2")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=13)>  _
        Public Property codCatalogoPrescr() As String
            Get
                Return Me.codCatalogoPrescrField
            End Get
            Set
                Me.codCatalogoPrescrField = value
                Me.RaisePropertyChanged("codCatalogoPrescr")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=14)>  _
        Public Property tipoAccesso() As String
            Get
                Return Me.tipoAccessoField
            End Get
            Set
                Me.tipoAccessoField = value
                Me.RaisePropertyChanged("tipoAccesso")
            End Set
        End Property
        
        ''' <summary>
        ''' numeroNota is a separate string from notaProd at Order 9. The class keeps both as
        ''' received and derives neither from the other.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=15)>  _
        Public Property numeroNota() As String
            Get
                Return Me.numeroNotaField
            End Get
            Set
                Me.numeroNotaField = value
                Me.RaisePropertyChanged("numeroNota")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=16)>  _
        Public Property condErogabilita() As String
            Get
                Return Me.condErogabilitaField
            End Get
            Set
                Me.condErogabilitaField = value
                Me.RaisePropertyChanged("condErogabilita")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=17)>  _
        Public Property approprPrescrittiva() As String
            Get
                Return Me.approprPrescrittivaField
            End Get
            Set
                Me.approprPrescrittivaField = value
                Me.RaisePropertyChanged("approprPrescrittiva")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=18)>  _
        Public Property patologia() As String
            Get
                Return Me.patologiaField
            End Get
            Set
                Me.patologiaField = value
                Me.RaisePropertyChanged("patologia")
            End Set
        End Property
        
        ''' <summary>
        ''' Each record class declares its own event and raiser. A listener attached to the receipt
        ''' is not told when a property of one of its detail, error, message or note items changes.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' AnonymousType:=true gives this class no XML type name of its own. Its root element name and
    ''' namespace come from the message contract in visualizzaPrescrittoResponse. Its own elements
    ''' sit in a different namespace from the list items, which each XmlArrayItem attribute places
    ''' in the shared data namespace.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://visualizzaprescrittoricevuta.xsd.dem.sanita.finanze.it")>  _
    Public Class VisualizzaPrescrittoRicevuta
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' First element of the receipt. Like every scalar field here, it stays Nothing when the
        ''' element is absent from the response.
        ''' </summary>
        Private nreField As String
        
        ''' <summary>
        ''' cfMedico1 and cfMedico2 are separate elements at Order 1 and 2. The class does not
        ''' require either one to be set.
        ''' </summary>
        Private cfMedico1Field As String
        
        Private cfMedico2Field As String
        
        Private codRegioneField As String
        
        Private codASLAoField As String
        
        Private codStrutturaField As String
        
        Private codSpecializzazioneField As String
        
        Private testata1Field As String
        
        Private testata2Field As String
        
        Private tipoRicField As String
        
        Private codiceAssField As String
        
        Private cognNomeField As String
        
        Private indirizzoField As String
        
        Private oscuramDatiField As String
        
        Private numTessSasnField As String
        
        Private socNavigazField As String
        
        Private tipoPrescrizioneField As String
        
        Private ricettaInternaField As String
        
        Private codEsenzioneField As String
        
        Private nonEsenteField As String
        
        Private redditoField As String
        
        Private codDiagnosiField As String
        
        Private descrizioneDiagnosiField As String
        
        ''' <summary>
        ''' Date values here and in dataInserimento, dataNascitaEstero and dataScadTessera are kept
        ''' as strings in whatever format the message carries. Callers must convert them using that
        ''' format and handle Nothing.
        ''' </summary>
        Private dataCompilazioneField As String
        
        Private tipoVisitaField As String
        
        Private dispRegField As String
        
        Private provAssistitoField As String
        
        Private aslAssistitoField As String
        
        Private indicazionePrescrField As String
        
        Private altroField As String
        
        Private classePrioritaField As String
        
        Private statoEsteroField As String
        
        Private istituzCompetenteField As String
        
        Private numIdentPersField As String
        
        Private numIdentTessField As String
        
        Private dataNascitaEsteroField As String
        
        Private dataScadTesseraField As String
        
        ''' <summary>
        ''' Backing array for the detail list. It is Nothing when the wrapper element is missing and
        ''' zero length when the wrapper is present but empty. The property hands out this same
        ''' array, so changing an entry in place raises no PropertyChanged.
        ''' </summary>
        Private elencoDettagliPrescrizioniField() As dettaglioPrescrizioneType
        
        Private statoProcessoField As String
        
        Private codAutenticazioneField As String
        
        Private dataInserimentoField As String
        
        Private codEsitoVisualizzazioneField As String
        
        ''' <summary>
        ''' The error, message and note arrays follow the same rules as
        ''' elencoDettagliPrescrizioniField: Nothing if the wrapper is absent, empty if the wrapper
        ''' has no items.
        ''' </summary>
        Private elencoErroriRicetteField() As erroreRicettaType
        
        Private elencoComunicazioniField() As comunicazioneType
        
        Private elencoNotaField() As notaType
        
        ''' <summary>
        ''' Orders 0 through 36 cover the leading scalars, 37 is the detail list, 38 to 41 are
        ''' further scalars, and 42 to 44 are the error, message and note lists. They form one
        ''' ascending sequence that the serializer writes in that order.
        ''' </summary>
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
        Public Property cfMedico1() As String
            Get
                Return Me.cfMedico1Field
            End Get
            Set
                Me.cfMedico1Field = value
                Me.RaisePropertyChanged("cfMedico1")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property cfMedico2() As String
            Get
                Return Me.cfMedico2Field
            End Get
            Set
                Me.cfMedico2Field = value
                Me.RaisePropertyChanged("cfMedico2")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property codRegione() As String
            Get
                Return Me.codRegioneField
            End Get
            Set
                Me.codRegioneField = value
                Me.RaisePropertyChanged("codRegione")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property codASLAo() As String
            Get
                Return Me.codASLAoField
            End Get
            Set
                Me.codASLAoField = value
                Me.RaisePropertyChanged("codASLAo")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property codStruttura() As String
            Get
                Return Me.codStrutturaField
            End Get
            Set
                Me.codStrutturaField = value
                Me.RaisePropertyChanged("codStruttura")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property codSpecializzazione() As String
            Get
                Return Me.codSpecializzazioneField
            End Get
            Set
                Me.codSpecializzazioneField = value
                Me.RaisePropertyChanged("codSpecializzazione")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
        Public Property testata1() As String
            Get
                Return Me.testata1Field
            End Get
            Set
                Me.testata1Field = value
                Me.RaisePropertyChanged("testata1")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=8)>  _
        Public Property testata2() As String
            Get
                Return Me.testata2Field
            End Get
            Set
                Me.testata2Field = value
                Me.RaisePropertyChanged("testata2")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=9)>  _
        Public Property tipoRic() As String
            Get
                Return Me.tipoRicField
            End Get
            Set
                Me.tipoRicField = value
                Me.RaisePropertyChanged("tipoRic")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=10)>  _
        Public Property codiceAss() As String
            Get
                Return Me.codiceAssField
            End Get
            Set
                Me.codiceAssField = value
                Me.RaisePropertyChanged("codiceAss")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=11)>  _
        Public Property cognNome() As String
            Get
                Return Me.cognNomeField
            End Get
            Set
                ' Assigning a new value raises PropertyChanged with "cognNome". A handler bound to
                ' this receipt receives one event per property set, not one per object.
                Me.cognNomeField = value
                Me.RaisePropertyChanged("cognNome")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=12)>  _
        Public Property indirizzo() As String
            Get
                Return Me.indirizzoField
            End Get
            Set
                Me.indirizzoField = value
                Me.RaisePropertyChanged("indirizzo")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=13)>  _
        Public Property oscuramDati() As String
            Get
                Return Me.oscuramDatiField
            End Get
            Set
                Me.oscuramDatiField = value
                Me.RaisePropertyChanged("oscuramDati")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=14)>  _
        Public Property numTessSasn() As String
            Get
                Return Me.numTessSasnField
            End Get
            Set
                Me.numTessSasnField = value
                Me.RaisePropertyChanged("numTessSasn")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=15)>  _
        Public Property socNavigaz() As String
            Get
                Return Me.socNavigazField
            End Get
            Set
                Me.socNavigazField = value
                Me.RaisePropertyChanged("socNavigaz")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=16)>  _
        Public Property tipoPrescrizione() As String
            Get
                Return Me.tipoPrescrizioneField
            End Get
            Set
                Me.tipoPrescrizioneField = value
                Me.RaisePropertyChanged("tipoPrescrizione")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=17)>  _
        Public Property ricettaInterna() As String
            Get
                Return Me.ricettaInternaField
            End Get
            Set
                Me.ricettaInternaField = value
                Me.RaisePropertyChanged("ricettaInterna")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=18)>  _
        Public Property codEsenzione() As String
            Get
                Return Me.codEsenzioneField
            End Get
            Set
                Me.codEsenzioneField = value
                Me.RaisePropertyChanged("codEsenzione")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=19)>  _
        Public Property nonEsente() As String
            Get
                Return Me.nonEsenteField
            End Get
            Set
                Me.nonEsenteField = value
                Me.RaisePropertyChanged("nonEsente")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=20)>  _
        Public Property reddito() As String
            Get
                Return Me.redditoField
            End Get
            Set
                Me.redditoField = value
                Me.RaisePropertyChanged("reddito")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=21)>  _
        Public Property codDiagnosi() As String
            Get
                Return Me.codDiagnosiField
            End Get
            Set
                Me.codDiagnosiField = value
                Me.RaisePropertyChanged("codDiagnosi")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=22)>  _
        Public Property descrizioneDiagnosi() As String
            Get
                Return Me.descrizioneDiagnosiField
            End Get
            Set
                Me.descrizioneDiagnosiField = value
                Me.RaisePropertyChanged("descrizioneDiagnosi")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=23)>  _
        Public Property dataCompilazione() As String
            Get
                Return Me.dataCompilazioneField
            End Get
            Set
                Me.dataCompilazioneField = value
                Me.RaisePropertyChanged("dataCompilazione")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=24)>  _
        Public Property tipoVisita() As String
            Get
                Return Me.tipoVisitaField
            End Get
            Set
                Me.tipoVisitaField = value
                Me.RaisePropertyChanged("tipoVisita")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=25)>  _
        Public Property dispReg() As String
            Get
                Return Me.dispRegField
            End Get
            Set
                Me.dispRegField = value
                Me.RaisePropertyChanged("dispReg")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=26)>  _
        Public Property provAssistito() As String
            Get
                Return Me.provAssistitoField
            End Get
            Set
                Me.provAssistitoField = value
                Me.RaisePropertyChanged("provAssistito")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=27)>  _
        Public Property aslAssistito() As String
            Get
                Return Me.aslAssistitoField
            End Get
            Set
                Me.aslAssistitoField = value
                Me.RaisePropertyChanged("aslAssistito")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=28)>  _
        Public Property indicazionePrescr() As String
            Get
                Return Me.indicazionePrescrField
            End Get
            Set
                Me.indicazionePrescrField = value
                Me.RaisePropertyChanged("indicazionePrescr")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=29)>  _
        Public Property altro() As String
            Get
                Return Me.altroField
            End Get
            Set
                Me.altroField = value
                Me.RaisePropertyChanged("altro")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=30)>  _
        Public Property classePriorita() As String
            Get
                Return Me.classePrioritaField
            End Get
            Set
                Me.classePrioritaField = value
                Me.RaisePropertyChanged("classePriorita")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=31)>  _
        Public Property statoEstero() As String
            Get
                Return Me.statoEsteroField
            End Get
            Set
                Me.statoEsteroField = value
                Me.RaisePropertyChanged("statoEstero")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=32)>  _
        Public Property istituzCompetente() As String
            Get
                Return Me.istituzCompetenteField
            End Get
            Set
                Me.istituzCompetenteField = value
                Me.RaisePropertyChanged("istituzCompetente")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=33)>  _
        Public Property numIdentPers() As String
            Get
                Return Me.numIdentPersField
            End Get
            Set
                Me.numIdentPersField = value
                Me.RaisePropertyChanged("numIdentPers")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=34)>  _
        Public Property numIdentTess() As String
            Get
                Return Me.numIdentTessField
            End Get
            Set
                Me.numIdentTessField = value
                Me.RaisePropertyChanged("numIdentTess")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=35)>  _
        Public Property dataNascitaEstero() As String
            Get
                Return Me.dataNascitaEsteroField
            End Get
            Set
                Me.dataNascitaEsteroField = value
                Me.RaisePropertyChanged("dataNascitaEstero")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=36)>  _
        Public Property dataScadTessera() As String
            Get
                Return Me.dataScadTesseraField
            End Get
            Set
                Me.dataScadTesseraField = value
                Me.RaisePropertyChanged("dataScadTessera")
            End Set
        End Property
        
        ''' <summary>
        ''' XmlArray writes a wrapper element named ElencoDettagliPrescrizioni, and XmlArrayItem
        ''' names each child DettaglioPrescrizione in the shared data namespace. With
        ''' IsNullable:=false, a Nothing entry is not written with xsi:nil. An array of three
        ''' details serializes as one wrapper holding three DettaglioPrescrizione elements.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("DettaglioPrescrizione", [Namespace]:="http://tipodati.xsd.dem.sanita.finanze.it", IsNullable:=false),  _
         System.Xml.Serialization.XmlArrayAttribute(Order:=37)>  _
        Public Property ElencoDettagliPrescrizioni() As dettaglioPrescrizioneType()
            Get
                Return Me.elencoDettagliPrescrizioniField
            End Get
            Set
                ' Only replacing the whole array raises this event. The raised name keeps the
                ' capital E of the property, unlike the backing field's name.
                Me.elencoDettagliPrescrizioniField = value
                Me.RaisePropertyChanged("ElencoDettagliPrescrizioni")
            End Set
        End Property
        
        ''' <summary>
        ''' Order 38 places statoProcesso after the detail list, so in the XML it falls between the
        ''' ElencoDettagliPrescrizioni wrapper and codAutenticazione.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=38)>  _
        Public Property statoProcesso() As String
            Get
                Return Me.statoProcessoField
            End Get
            Set
                Me.statoProcessoField = value
                Me.RaisePropertyChanged("statoProcesso")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=39)>  _
        Public Property codAutenticazione() As String
            Get
                Return Me.codAutenticazioneField
            End Get
            Set
                Me.codAutenticazioneField = value
                Me.RaisePropertyChanged("codAutenticazione")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=40)>  _
        Public Property dataInserimento() As String
            Get
                Return Me.dataInserimentoField
            End Get
            Set
                Me.dataInserimentoField = value
                Me.RaisePropertyChanged("dataInserimento")
            End Set
        End Property
        
        ''' <summary>
        ''' Stored as received. Nothing in this class relates it to the entries of
        ''' ElencoErroriRicette; callers decide how to combine the two.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=41)>  _
        Public Property codEsitoVisualizzazione() As String
            Get
                Return Me.codEsitoVisualizzazioneField
            End Get
            Set
                Me.codEsitoVisualizzazioneField = value
                Me.RaisePropertyChanged("codEsitoVisualizzazione")
            End Set
        End Property
        
        ''' <summary>
        ''' Uses the same wrapping scheme as the detail list: a wrapper named ElencoErroriRicette
        ''' holding ErroreRicetta items, each read into an erroreRicettaType.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("ErroreRicetta", [Namespace]:="http://tipodati.xsd.dem.sanita.finanze.it", IsNullable:=false),  _
         System.Xml.Serialization.XmlArrayAttribute(Order:=42)>  _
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
        ''' The wrapper ElencoComunicazioni holds Comunicazione items, each bound to a
        ''' comunicazioneType with its codice and messaggio elements.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("Comunicazione", [Namespace]:="http://tipodati.xsd.dem.sanita.finanze.it", IsNullable:=false),  _
         System.Xml.Serialization.XmlArrayAttribute(Order:=43)>  _
        Public Property ElencoComunicazioni() As comunicazioneType()
            Get
                Return Me.elencoComunicazioniField
            End Get
            Set
                Me.elencoComunicazioniField = value
                Me.RaisePropertyChanged("ElencoComunicazioni")
            End Set
        End Property
        
        ''' <summary>
        ''' The wrapper ElencoNota holds Nota items and is the last element of the receipt, at Order
        ''' 44.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("Nota", [Namespace]:="http://tipodati.xsd.dem.sanita.finanze.it", IsNullable:=false),  _
         System.Xml.Serialization.XmlArrayAttribute(Order:=44)>  _
        Public Property ElencoNota() As notaType()
            Get
                Return Me.elencoNotaField
            End Get
            Set
                ' Swapping in a new note array raises "ElencoNota". Handlers that cache the old
                ' array must re-read the property when they receive the event.
                Me.elencoNotaField = value
                Me.RaisePropertyChanged("ElencoNota")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Same raiser as in the record classes. Since it is Protected, a derived class can raise
        ''' notifications for members it adds.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Message contract for the outgoing call. With IsWrapped:=false, the single body member goes
    ''' straight into the SOAP body, with no wrapper element named after the operation.
    ''' EditorBrowsable Advanced hides the class from default IntelliSense listings.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class visualizzaPrescrittoRequest
        
        ''' <summary>
        ''' A public field rather than a property; WCF reads it when building the message body.
        ''' Being the only body member at Order 0, it forms the entire body content, in the request
        ''' namespace given here.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://visualizzaprescrittorichiesta.xsd.dem.sanita.finanze.it", Order:=0)>  _
        Public VisualizzaPrescrittoRichiesta As VisualizzaPrescrittoRichiesta
        
        ''' <summary>
        ''' Creates the message with the body member left as Nothing; it must be assigned before the
        ''' message is used.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Stores the given reference as is, with no copy. The parameter shares the field's name,
        ''' so Me. is what reaches the field.
        ''' </summary>
        Public Sub New(ByVal VisualizzaPrescrittoRichiesta As VisualizzaPrescrittoRichiesta)
            MyBase.New
            Me.VisualizzaPrescrittoRichiesta = VisualizzaPrescrittoRichiesta
        End Sub
    End Class
    
    ''' <summary>
    ''' Counterpart of the request for the reply. With IsWrapped:=false, the SOAP body's single
    ''' child, in the receipt namespace, is deserialized directly into VisualizzaPrescrittoRicevuta.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class visualizzaPrescrittoResponse
        
        ''' <summary>
        ''' The field shares its type's name, which VB accepts: the As clause resolves to the type.
        ''' After a call, this field holds the parsed receipt, whose properties and arrays carry the
        ''' reply.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://visualizzaprescrittoricevuta.xsd.dem.sanita.finanze.it", Order:=0)>  _
        Public VisualizzaPrescrittoRicevuta As VisualizzaPrescrittoRicevuta
        
        ''' <summary>
        ''' Creates the response with no receipt, leaving VisualizzaPrescrittoRicevuta as Nothing
        ''' until it is assigned.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Wraps an existing receipt by reference. Later changes made through the receipt's setters
        ''' are visible through this message, and they raise the receipt's own PropertyChanged
        ''' events.
        ''' </summary>
        Public Sub New(ByVal VisualizzaPrescrittoRicevuta As VisualizzaPrescrittoRicevuta)
            MyBase.New
            Me.VisualizzaPrescrittoRicevuta = VisualizzaPrescrittoRicevuta
        End Sub
    End Class
End Namespace
