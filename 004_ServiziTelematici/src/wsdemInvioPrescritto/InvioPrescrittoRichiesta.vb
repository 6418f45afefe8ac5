Namespace wsdemInvioPrescritto
    
    ''' <summary>
    ''' Request for sending one prescription. Header values from pinCode to dataScadTessera go out
    ''' first, at Order 0 to 37, followed by the list of lines at 38. Every value is a String, so
    ''' codes, dates and flags are sent exactly as set, with no formatting or checking here.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://invioprescrittorichiesta.xsd.dem.sanita.finanze.it")>  _
    Public Class InvioPrescrittoRichiesta
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Kept as plain text in memory for the life of the object. PropertyChanged carries only
        ''' the property name, never the value.
        ''' </summary>
        Private pinCodeField As String
        
        ''' <summary>
        ''' Backing field for cfMedico1. Writing it directly from inside the class would change the
        ''' serialized value without raising PropertyChanged, so changes go through the property
        ''' setter.
        ''' </summary>
        Private cfMedico1Field As String
        
        ''' <summary>
        ''' The field has no initializer, so it holds Nothing on a new instance, and cfMedico2 stays
        ''' out of the request until a value is assigned.
        ''' </summary>
        Private cfMedico2Field As String
        
        ''' <summary>
        ''' The element name on the wire comes from the property, not from this field, so renaming
        ''' only the field leaves the request unchanged.
        ''' </summary>
        Private codRegioneField As String
        
        Private codASLAoField As String
        
        Private codStrutturaField As String
        
        Private codSpecializzazioneField As String
        
        ''' <summary>
        ''' testata1 and testata2 are kept in two fields and written as two sibling elements at
        ''' Order 7 and 8. Nothing here joins, splits or copies text between them.
        ''' </summary>
        Private testata1Field As String
        
        Private testata2Field As String
        
        ''' <summary>
        ''' Held as text, so leading zeros, spaces or padding supplied by the caller reach the
        ''' service exactly as given.
        ''' </summary>
        Private nreField As String
        
        Private tipoRicField As String
        
        ''' <summary>
        ''' Each String field starts as Nothing, so a freshly built request sends none of these
        ''' header elements until they are assigned.
        ''' </summary>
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
        
        ''' <summary>
        ''' Stored as a String, so no numeric parsing, rounding or range check applies. A value of
        ''' "0" and an empty string produce two different elements.
        ''' </summary>
        Private redditoField As String
        
        Private codDiagnosiField As String
        
        Private descrizioneDiagnosiField As String
        
        ''' <summary>
        ''' The field only stores text. No DateTime is kept alongside it, so nothing here can
        ''' re-format the date later.
        ''' </summary>
        Private dataCompilazioneField As String
        
        Private tipoVisitaField As String
        
        Private dispRegField As String
        
        Private provAssistitoField As String
        
        Private aslAssistitoField As String
        
        Private indicazionePrescrField As String
        
        Private altroField As String
        
        Private classePrioritaField As String
        
        ''' <summary>
        ''' The foreign-patient fields are independent of the domestic ones above. Setting
        ''' statoEstero does not clear codiceAss or any other field.
        ''' </summary>
        Private statoEsteroField As String
        
        Private istituzCompetenteField As String
        
        Private numIdentPersField As String
        
        Private numIdentTessField As String
        
        Private dataNascitaEsteroField As String
        
        Private dataScadTesseraField As String
        
        ''' <summary>
        ''' Nothing until an array is assigned. For example, a new request with only pinCode set
        ''' serializes with the pinCode element as its only child: no other header element and no
        ''' list wrapper.
        ''' </summary>
        Private elencoDettagliPrescrizioniField() As dettaglioPrescrizioneType
        
        ''' <summary>
        ''' Order sets where the element appears in the request. Moving a value or inserting a
        ''' property changes the sequence the service receives. Once any member carries Order,
        ''' XmlSerializer requires every serialized member to carry one.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0),  _
         System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Public Property pinCode() As String
            Get
                ' Returns the stored reference unchanged. Reading a property has no side effects
                ' and raises no event.
                Return Me.pinCodeField
            End Get
            Set
                ' A Nothing value leaves the element out of the request entirely, while an empty
                ' string sends an empty element. The two are not equivalent on the wire, and the
                ' same holds for every String property here.
                Me.pinCodeField = value
                ' The name must match the property exactly for bindings to pick up the change.
                Me.RaisePropertyChanged("pinCode")
            End Set
        End Property
        
        ''' <summary>
        ''' Order 1 places cfMedico1 right after pinCode. The element is named after the property,
        ''' so renaming the property renames the element unless an ElementName is added to this
        ''' attribute.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1),  _
         System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Public Property cfMedico1() As String
            Get
                ' Nothing is returned as Nothing, not converted to an empty string, so callers
                ' testing the value must allow for both.
                Return Me.cfMedico1Field
            End Get
            Set
                ' The field is written before the event is raised, so any handler that reads
                ' cfMedico1 already sees the new value.
                Me.cfMedico1Field = value
                ' The new value is not compared with the old one. Assigning the same text twice
                ' raises PropertyChanged twice.
                Me.RaisePropertyChanged("cfMedico1")
            End Set
        End Property
        
        ''' <summary>
        ''' cfMedico1 and cfMedico2 are separate elements at Order 1 and 2. Leaving cfMedico2 as
        ''' Nothing omits it rather than sending it empty.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2),  _
         System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Public Property cfMedico2() As String
            Get
                Return Me.cfMedico2Field
            End Get
            Set
                Me.cfMedico2Field = value
                ' The compiler does not tie this literal to the property, so a rename must update
                ' it by hand, or listeners get a name that matches no property.
                Me.RaisePropertyChanged("cfMedico2")
            End Set
        End Property
        
        ''' <summary>
        ''' The CA1811 suppression affects only code analysis. It changes nothing at run time or in
        ''' the serialized output.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3),  _
         System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Public Property codRegione() As String
            Get
                Return Me.codRegioneField
            End Get
            Set
                Me.codRegioneField = value
                ' Handlers run synchronously inside this setter. If one throws, the exception
                ' leaves the assignment after codRegione has already changed.
                Me.RaisePropertyChanged("codRegione")
            End Set
        End Property
        
        ''' <summary>
        ''' XML element names are case-sensitive, so the exact casing of codASLAo, including its
        ''' capitals, is part of the request format.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=4),  _
         System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Public Property codASLAo() As String
            Get
                Return Me.codASLAoField
            End Get
            Set
                ' Any string is accepted, including Nothing and empty. No length or character
                ' check runs before the value is stored.
                Me.codASLAoField = value
                Me.RaisePropertyChanged("codASLAo")
            End Set
        End Property
        
        ''' <summary>
        ''' The elements are sorted by their Order number. No whole number lies between 4 and 5, so
        ''' a new element placed between codASLAo and codStruttura means shifting every later Order
        ''' value up.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=5),  _
         System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Public Property codStruttura() As String
            Get
                Return Me.codStrutturaField
            End Get
            Set
                Me.codStrutturaField = value
                Me.RaisePropertyChanged("codStruttura")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=6),  _
         System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Public Property codSpecializzazione() As String
            Get
                Return Me.codSpecializzazioneField
            End Get
            Set
                ' Only this field changes. No setter in the class reads or updates another
                ' property, so there are no side effects across fields.
                Me.codSpecializzazioneField = value
                Me.RaisePropertyChanged("codSpecializzazione")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=7),  _
         System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Public Property testata1() As String
            Get
                Return Me.testata1Field
            End Get
            Set
                Me.testata1Field = value
                ' The event names testata1 alone. testata2 keeps its own value and raises its own
                ' notification only when it is assigned.
                Me.RaisePropertyChanged("testata1")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=8),  _
         System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Public Property testata2() As String
            Get
                Return Me.testata2Field
            End Get
            Set
                Me.testata2Field = value
                Me.RaisePropertyChanged("testata2")
            End Set
        End Property
        
        ''' <summary>
        ''' Each header element is written in the namespace from the class's XmlType attribute. The
        ''' list items at Order 38 use the tipodati namespace instead.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=9),  _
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
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=10),  _
         System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Public Property tipoRic() As String
            Get
                Return Me.tipoRicField
            End Get
            Set
                Me.tipoRicField = value
                Me.RaisePropertyChanged("tipoRic")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=11),  _
         System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Public Property codiceAss() As String
            Get
                Return Me.codiceAssField
            End Get
            Set
                ' The value is stored without trimming. Trailing spaces from a fixed-width source
                ' are sent as part of the element text.
                Me.codiceAssField = value
                Me.RaisePropertyChanged("codiceAss")
            End Set
        End Property
        
        ''' <summary>
        ''' cognNome is a single element holding one string. The serializer escapes characters such
        ''' as &amp; and &lt; when it writes XML, so callers pass raw text, not pre-escaped text.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=12),  _
         System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Public Property cognNome() As String
            Get
                Return Me.cognNomeField
            End Get
            Set
                Me.cognNomeField = value
                Me.RaisePropertyChanged("cognNome")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=13),  _
         System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Public Property indirizzo() As String
            Get
                Return Me.indirizzoField
            End Get
            Set
                Me.indirizzoField = value
                Me.RaisePropertyChanged("indirizzo")
            End Set
        End Property
        
        ''' <summary>
        ''' Whatever flag value the caller puts here is sent unchanged. Nothing omits the element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=14),  _
         System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Public Property oscuramDati() As String
            Get
                Return Me.oscuramDatiField
            End Get
            Set
                Me.oscuramDatiField = value
                Me.RaisePropertyChanged("oscuramDati")
            End Set
        End Property
        
        ''' <summary>
        ''' numTessSasn and socNavigaz, at Order 15 and 16, are written or omitted one by one. No
        ''' rule here makes one depend on the other.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=15),  _
         System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Public Property numTessSasn() As String
            Get
                Return Me.numTessSasnField
            End Get
            Set
                Me.numTessSasnField = value
                Me.RaisePropertyChanged("numTessSasn")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=16),  _
         System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Public Property socNavigaz() As String
            Get
                Return Me.socNavigazField
            End Get
            Set
                Me.socNavigazField = value
                Me.RaisePropertyChanged("socNavigaz")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=17),  _
         System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Public Property tipoPrescrizione() As String
            Get
                Return Me.tipoPrescrizioneField
            End Get
            Set
                ' Changing tipoPrescrizione does not clear, default or check any other field, even
                ' ones that might only make sense for certain prescription types.
                Me.tipoPrescrizioneField = value
                Me.RaisePropertyChanged("tipoPrescrizione")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=18),  _
         System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Public Property ricettaInterna() As String
            Get
                Return Me.ricettaInternaField
            End Get
            Set
                ' The setter raises its event even when the value is Nothing, so listeners are
                ' notified when an element is removed from the request as well as when it is set.
                Me.ricettaInternaField = value
                Me.RaisePropertyChanged("ricettaInterna")
            End Set
        End Property
        
        ''' <summary>
        ''' codEsenzione and nonEsente are independent elements. This class does not prevent both
        ''' from being set at once.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=19),  _
         System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Public Property codEsenzione() As String
            Get
                Return Me.codEsenzioneField
            End Get
            Set
                Me.codEsenzioneField = value
                Me.RaisePropertyChanged("codEsenzione")
            End Set
        End Property
        
        ''' <summary>
        ''' nonEsente at Order 20 comes right after codEsenzione at 19. When both are set, they
        ''' appear next to each other in that order.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=20),  _
         System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Public Property nonEsente() As String
            Get
                Return Me.nonEsenteField
            End Get
            Set
                Me.nonEsenteField = value
                Me.RaisePropertyChanged("nonEsente")
            End Set
        End Property
        
        ''' <summary>
        ''' reddito at Order 21 follows the exemption elements. Its position is fixed by this
        ''' number, not by where the property sits in the source file.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=21),  _
         System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Public Property reddito() As String
            Get
                Return Me.redditoField
            End Get
            Set
                Me.redditoField = value
                Me.RaisePropertyChanged("reddito")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=22),  _
         System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Public Property codDiagnosi() As String
            Get
                ' codDiagnosi and descrizioneDiagnosi are not checked against each other. A code
                ' can be sent with a description that does not match it, or with no description at
                ' all.
                Return Me.codDiagnosiField
            End Get
            Set
                Me.codDiagnosiField = value
                Me.RaisePropertyChanged("codDiagnosi")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=23),  _
         System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Public Property descrizioneDiagnosi() As String
            Get
                Return Me.descrizioneDiagnosiField
            End Get
            Set
                ' Free text is stored in full. No length limit is enforced here.
                Me.descrizioneDiagnosiField = value
                Me.RaisePropertyChanged("descrizioneDiagnosi")
            End Set
        End Property
        
        ''' <summary>
        ''' The date is text, so its format is up to the caller. A DateTime.ToString call that uses
        ''' the current culture can produce different text on different machines.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=24),  _
         System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Public Property dataCompilazione() As String
            Get
                Return Me.dataCompilazioneField
            End Get
            Set
                Me.dataCompilazioneField = value
                Me.RaisePropertyChanged("dataCompilazione")
            End Set
        End Property
        
        ''' <summary>
        ''' tipoVisita at Order 25 comes right after dataCompilazione at 24 and before dispReg at
        ''' 26.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=25),  _
         System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Public Property tipoVisita() As String
            Get
                Return Me.tipoVisitaField
            End Get
            Set
                Me.tipoVisitaField = value
                Me.RaisePropertyChanged("tipoVisita")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=26),  _
         System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Public Property dispReg() As String
            Get
                Return Me.dispRegField
            End Get
            Set
                ' Stored as given. The setter does not map it from a Boolean or enumeration, so
                ' "true" and "1" are sent as two different strings.
                Me.dispRegField = value
                Me.RaisePropertyChanged("dispReg")
            End Set
        End Property
        
        ''' <summary>
        ''' provAssistito and aslAssistito, at Order 27 and 28, are separate from codRegione and
        ''' codASLAo at 3 and 4. Filling one pair does not fill the other.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=27),  _
         System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Public Property provAssistito() As String
            Get
                Return Me.provAssistitoField
            End Get
            Set
                Me.provAssistitoField = value
                Me.RaisePropertyChanged("provAssistito")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=28),  _
         System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Public Property aslAssistito() As String
            Get
                Return Me.aslAssistitoField
            End Get
            Set
                Me.aslAssistitoField = value
                Me.RaisePropertyChanged("aslAssistito")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=29),  _
         System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Public Property indicazionePrescr() As String
            Get
                Return Me.indicazionePrescrField
            End Get
            Set
                ' Like the other setters, this only stores and notifies. Any rule that links
                ' indicazionePrescr to classePriorita or altro has to be enforced by the caller.
                Me.indicazionePrescrField = value
                Me.RaisePropertyChanged("indicazionePrescr")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=30),  _
         System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Public Property altro() As String
            Get
                Return Me.altroField
            End Get
            Set
                Me.altroField = value
                Me.RaisePropertyChanged("altro")
            End Set
        End Property
        
        ''' <summary>
        ''' classePriorita at Order 31 is the last element before the foreign-patient block that
        ''' starts with statoEstero at 32.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=31),  _
         System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Public Property classePriorita() As String
            Get
                Return Me.classePrioritaField
            End Get
            Set
                ' Held as text, so no enumeration limits the values. Any string, including one the
                ' service rejects, is stored and sent.
                Me.classePrioritaField = value
                Me.RaisePropertyChanged("classePriorita")
            End Set
        End Property
        
        ''' <summary>
        ''' The foreign-patient fields from statoEstero to dataScadTessera are plain strings like
        ''' the rest. Leaving them Nothing keeps them out of the request.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=32),  _
         System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Public Property statoEstero() As String
            Get
                Return Me.statoEsteroField
            End Get
            Set
                Me.statoEsteroField = value
                Me.RaisePropertyChanged("statoEstero")
            End Set
        End Property
        
        ''' <summary>
        ''' istituzCompetente at Order 33 comes between statoEstero and numIdentPers. Omitting it
        ''' does not move the elements after it into its place number.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=33),  _
         System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Public Property istituzCompetente() As String
            Get
                Return Me.istituzCompetenteField
            End Get
            Set
                Me.istituzCompetenteField = value
                Me.RaisePropertyChanged("istituzCompetente")
            End Set
        End Property
        
        ''' <summary>
        ''' numIdentPers and numIdentTess, at Order 34 and 35, are two separate identifiers. Neither
        ''' is derived from or checked against the other.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=34),  _
         System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Public Property numIdentPers() As String
            Get
                Return Me.numIdentPersField
            End Get
            Set
                Me.numIdentPersField = value
                Me.RaisePropertyChanged("numIdentPers")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=35),  _
         System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Public Property numIdentTess() As String
            Get
                Return Me.numIdentTessField
            End Get
            Set
                Me.numIdentTessField = value
                Me.RaisePropertyChanged("numIdentTess")
            End Set
        End Property
        
        ''' <summary>
        ''' Both dates are text; no date parsing or range check is made here.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=36),  _
         System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Public Property dataNascitaEstero() As String
            Get
                Return Me.dataNascitaEsteroField
            End Get
            Set
                ' A string holding an impossible day or month is stored and sent as given, because
                ' no date parsing happens here.
                Me.dataNascitaEsteroField = value
                Me.RaisePropertyChanged("dataNascitaEstero")
            End Set
        End Property
        
        ''' <summary>
        ''' dataScadTessera at Order 37 is the last header element. A new header element placed
        ''' after it would need Order 38, which pushes the list to 39.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=37),  _
         System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Public Property dataScadTessera() As String
            Get
                Return Me.dataScadTesseraField
            End Get
            Set
                Me.dataScadTesseraField = value
                ' The string literal matches the property name letter for letter, including case.
                ' Bindings compare names exactly.
                Me.RaisePropertyChanged("dataScadTessera")
            End Set
        End Property
        
        ''' <summary>
        ''' The lines go inside an ElencoDettagliPrescrizioni wrapper, each as a
        ''' DettaglioPrescrizione item in the tipodati namespace. A Nothing array omits the wrapper,
        ''' while an empty array sends an empty wrapper. IsNullable false means a Nothing entry is
        ''' never written as an xsi:nil item.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=38),  _
         System.Xml.Serialization.XmlArrayItemAttribute("DettaglioPrescrizione", [Namespace]:="http://tipodati.xsd.dem.sanita.finanze.it", IsNullable:=false)>  _
        Public Property ElencoDettagliPrescrizioni() As dettaglioPrescrizioneType()
            Get
                ' Returns the stored array itself, not a copy. Assigning to an element of the
                ' returned array changes what the next serialization sends, and no event is
                ' raised.
                Return Me.elencoDettagliPrescrizioniField
            End Get
            Set
                ' The array reference is stored as passed. Later changes the caller makes to its
                ' elements show up in the request without raising PropertyChanged.
                Me.elencoDettagliPrescrizioniField = value
                ' Fires once per assignment, even when the same array instance is assigned again.
                ' Replacing an element inside the array never reaches this line.
                Me.RaisePropertyChanged("ElencoDettagliPrescrizioni")
            End Set
        End Property
        
        ''' <summary>
        ''' Declared with the interface's handler type and bound through Implements, so code that
        ''' holds the object only as INotifyPropertyChanged subscribes to this same event.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Protected, so a subclass can raise the event for its own properties. RaiseEvent does
        ''' nothing when no handler is attached.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Each call creates new event arguments with Me as the sender. Handlers run one after
            ' another on the thread that called the setter, before the setter returns.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
End Namespace
