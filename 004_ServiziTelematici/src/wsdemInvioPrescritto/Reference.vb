' Declares the XML data types and the service client used to send a prescription and read back its
' receipt. invioPrescrittoPTClient.invioPrescritto takes an InvioPrescrittoRichiesta and wraps it
' in an invioPrescrittoRequest message. It sends that message over the ClientBase channel and
' unwraps InvioPrescrittoRicevuta from the invioPrescrittoResponse. The receipt nests arrays of
' erroreRicettaType, comunicazioneType and notaType, plus a base64 byte payload. Every data class
' follows one pattern: private field, ordered XML element, and a setter that stores the value and
' then raises PropertyChanged.
Option Strict On
Option Explicit On

Imports System.CodeDom.Compiler
Imports System.ComponentModel
Imports System.ServiceModel
Imports System.Xml.Serialization

Namespace wsdemInvioPrescritto
    
    ''' <summary>
    ''' Record of nineteen string properties serialized in Order 0 to 18, from codProdPrest through
    ''' patologia. Values such as quantita and numeroNota are strings too, so any numeric parsing or
    ''' formatting happens outside this class.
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
        ''' Fields start as Nothing and, lacking IsNullable, are left out of the XML while still
        ''' Nothing. A caller therefore sets only the elements a given line needs.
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
        ''' Carried as text. A value such as "2" is written unchanged, and nothing here rejects
        ''' non-numeric input.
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
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property codProdPrest() As String
            Get
                Return Me.codProdPrestField
            End Get
            Set
                Me.codProdPrestField = value
                ' Every setter has this shape: store the field, then notify with the literal
                ' property name. The event fires on each assignment, even when the value is the
                ' same.
                Me.RaisePropertyChanged("codProdPrest")
            End Set
        End Property
        
        '''<remarks/>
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
        
        '''<remarks/>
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
        
        '''<remarks/>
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
        
        '''<remarks/>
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
        
        '''<remarks/>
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
        
        '''<remarks/>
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
        
        '''<remarks/>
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
        
        '''<remarks/>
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
        
        '''<remarks/>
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
        
        '''<remarks/>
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
        
        '''<remarks/>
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
        
        '''<remarks/>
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
        
        '''<remarks/>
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
        
        '''<remarks/>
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
        
        '''<remarks/>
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
        
        '''<remarks/>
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
        
        '''<remarks/>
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
        
        '''<remarks/>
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
        ''' Event raised by every setter of this class through RaisePropertyChanged.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' RaiseEvent does nothing if no handler is attached. The string passed in must match the
        ''' property name for data binding to refresh the right member.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tipodati.xsd.dem.sanita.finanze.it")>  _
    Public Class notaType
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Three strings serialized in the order progrPresc, codProdPrest, tipoAmbulatorio. This
        ''' type is the item type of the receipt's ElencoNota array, where each entry is written as
        ''' a Nota element.
        ''' </summary>
        Private progrPrescField As String
        
        Private codProdPrestField As String
        
        Private tipoAmbulatorioField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property progrPresc() As String
            Get
                Return Me.progrPrescField
            End Get
            Set
                Me.progrPrescField = value
                Me.RaisePropertyChanged("progrPresc")
            End Set
        End Property
        
        '''<remarks/>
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
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property tipoAmbulatorio() As String
            Get
                Return Me.tipoAmbulatorioField
            End Get
            Set
                Me.tipoAmbulatorioField = value
                Me.RaisePropertyChanged("tipoAmbulatorio")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tipodati.xsd.dem.sanita.finanze.it")>  _
    Public Class comunicazioneType
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Code and message pair serialized as codice then messaggio. It is the item type of the
        ''' receipt's ElencoComunicazioni array, written as Comunicazione elements.
        ''' </summary>
        Private codiceField As String
        
        Private messaggioField As String
        
        '''<remarks/>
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
        
        '''<remarks/>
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
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tipodati.xsd.dem.sanita.finanze.it")>  _
    Public Class erroreRicettaType
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Entry with codEsito, esito, progPresc and tipoErrore in that order; the receipt's
        ''' ElencoErroriRicette holds these as ErroreRicetta elements. The spelling progPresc here
        ''' differs from progrPresc in notaType. Each maps to its own XML element name, so changing
        ''' either spelling changes what is read and written.
        ''' </summary>
        Private codEsitoField As String
        
        Private esitoField As String
        
        Private progPrescField As String
        
        Private tipoErroreField As String
        
        '''<remarks/>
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
        
        '''<remarks/>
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
        
        '''<remarks/>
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
        
        '''<remarks/>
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
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://invioprescrittoricevuta.xsd.dem.sanita.finanze.it")>  _
    Public Class InvioPrescrittoRicevuta
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Receipt fields in XML Order 0 to 8: nre, codAutenticazione, dataInserimento,
        ''' codEsitoInserimento, the three lists, flagPromemoria and pdfPromemoria. AnonymousType on
        ''' the class means the schema defines this content inline within the
        ''' InvioPrescrittoRicevuta element rather than as a named type.
        ''' </summary>
        Private nreField As String
        
        Private codAutenticazioneField As String
        
        ''' <summary>
        ''' A string, not a DateTime, so the text is kept exactly as received. Any parsing, with its
        ''' format and culture, is up to the caller.
        ''' </summary>
        Private dataInserimentoField As String
        
        Private codEsitoInserimentoField As String
        
        ''' <summary>
        ''' Each list field stays Nothing when its wrapper element is absent and becomes an empty
        ''' array when the wrapper has no items. Callers must handle both cases before iterating.
        ''' </summary>
        Private elencoErroriRicetteField() As erroreRicettaType
        
        Private elencoComunicazioniField() As comunicazioneType
        
        Private elencoNotaField() As notaType
        
        Private flagPromemoriaField As String
        
        Private pdfPromemoriaField() As Byte
        
        '''<remarks/>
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
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property codAutenticazione() As String
            Get
                Return Me.codAutenticazioneField
            End Get
            Set
                Me.codAutenticazioneField = value
                Me.RaisePropertyChanged("codAutenticazione")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property dataInserimento() As String
            Get
                Return Me.dataInserimentoField
            End Get
            Set
                Me.dataInserimentoField = value
                Me.RaisePropertyChanged("dataInserimento")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property codEsitoInserimento() As String
            Get
                Return Me.codEsitoInserimentoField
            End Get
            Set
                Me.codEsitoInserimentoField = value
                Me.RaisePropertyChanged("codEsitoInserimento")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=4),  _
         System.Xml.Serialization.XmlArrayItemAttribute("ErroreRicetta", [Namespace]:="http://tipodati.xsd.dem.sanita.finanze.it", IsNullable:=false)>  _
        Public Property ElencoErroriRicette() As erroreRicettaType()
            Get
                ' The ElencoErroriRicette wrapper sits in the receipt's namespace, but each
                ' ErroreRicetta item is qualified with the data types namespace set on
                ' XmlArrayItem. Because the item is not IsNullable, Nothing entries are skipped on
                ' write.
                Return Me.elencoErroriRicetteField
            End Get
            Set
                Me.elencoErroriRicetteField = value
                Me.RaisePropertyChanged("ElencoErroriRicette")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=5),  _
         System.Xml.Serialization.XmlArrayItemAttribute("Comunicazione", [Namespace]:="http://tipodati.xsd.dem.sanita.finanze.it", IsNullable:=false)>  _
        Public Property ElencoComunicazioni() As comunicazioneType()
            Get
                ' Same wrapper and item layout as ElencoErroriRicette, with Comunicazione items in
                ' the data types namespace. Replacing an element inside the returned array raises
                ' no PropertyChanged.
                Return Me.elencoComunicazioniField
            End Get
            Set
                Me.elencoComunicazioniField = value
                Me.RaisePropertyChanged("ElencoComunicazioni")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=6),  _
         System.Xml.Serialization.XmlArrayItemAttribute("Nota", [Namespace]:="http://tipodati.xsd.dem.sanita.finanze.it", IsNullable:=false)>  _
        Public Property ElencoNota() As notaType()
            Get
                ' Same layout again, with Nota items. Only assigning a whole new array through the
                ' setter notifies listeners.
                Return Me.elencoNotaField
            End Get
            Set
                Me.elencoNotaField = value
                Me.RaisePropertyChanged("ElencoNota")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
        Public Property flagPromemoria() As String
            Get
                Return Me.flagPromemoriaField
            End Get
            Set
                Me.flagPromemoriaField = value
                Me.RaisePropertyChanged("flagPromemoria")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary", Order:=8)>  _
        Public Property pdfPromemoria() As Byte()
            Get
                ' DataType base64Binary makes XmlSerializer decode the element's base64 text into
                ' raw bytes on read and encode the bytes back to base64 on write. The getter hands
                ' out the stored array itself, with no further decoding needed.
                Return Me.pdfPromemoriaField
            End Get
            Set
                Me.pdfPromemoriaField = value
                ' Assigning Nothing clears the bytes, and the element is then left out of the XML
                ' on the next serialization.
                Me.RaisePropertyChanged("pdfPromemoria")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Same helper as in the other classes. It is Protected, so subclasses can notify
            ' through the same event.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class invioPrescrittoRequest
        
        ''' <summary>
        ''' IsWrapped false on the message contract places this member directly inside the SOAP
        ''' body, with no operation wrapper element. The body element takes the field's name,
        ''' InvioPrescrittoRichiesta, in the namespace given here, so renaming the field changes the
        ''' message on the wire.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://invioprescrittorichiesta.xsd.dem.sanita.finanze.it", Order:=0)>  _
        Public InvioPrescrittoRichiesta As InvioPrescrittoRichiesta
        
        ''' <summary>
        ''' Leaves the payload Nothing. The client's invioPrescritto uses this constructor and then
        ''' assigns the field.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Stores the payload in one step instead of constructing and then assigning.
        ''' </summary>
        Public Sub New(ByVal InvioPrescrittoRichiesta As InvioPrescrittoRichiesta)
            MyBase.New
            Me.InvioPrescrittoRichiesta = InvioPrescrittoRichiesta
        End Sub
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class invioPrescrittoResponse
        
        ''' <summary>
        ''' WCF matches the incoming body element by this member's name and namespace and
        ''' deserializes it into InvioPrescrittoRicevuta.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://invioprescrittoricevuta.xsd.dem.sanita.finanze.it", Order:=0)>  _
        Public InvioPrescrittoRicevuta As InvioPrescrittoRicevuta
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal InvioPrescrittoRicevuta As InvioPrescrittoRicevuta)
            MyBase.New
            Me.InvioPrescrittoRicevuta = InvioPrescrittoRicevuta
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class invioPrescrittoPTClient
        Inherits System.ServiceModel.ClientBase(Of invioPrescrittoPT)
        Implements invioPrescrittoPT
        
        ''' <summary>
        ''' ClientBase chooses the endpoint configured for the invioPrescrittoPT contract. This
        ''' fails if configuration holds no such endpoint or more than one.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Selects a named endpoint element from configuration.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        ''' <summary>
        ''' Uses the named configuration but overrides its address with the given string, so one
        ''' binding setup can target a different host.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Builds the client entirely in code from a binding and an address, with no configuration
        ''' entry needed.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Implements the contract operation under a different name and is hidden from IntelliSense
        ''' by EditorBrowsable Advanced. It passes the request message straight to the ClientBase
        ''' channel and returns the response message unchanged.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function wsdemInvioPrescritto_invioPrescrittoPT_invioPrescritto(ByVal request As invioPrescrittoRequest) As invioPrescrittoResponse Implements invioPrescrittoPT.invioPrescritto
            Return MyBase.Channel.invioPrescritto(request)
        End Function
        
        ''' <summary>
        ''' Public entry point: builds an invioPrescrittoRequest around the payload, calls the
        ''' contract, and returns only the receipt from the response. There is no exception handling
        ''' here, so communication errors and SOAP faults from the channel reach the caller. Closing
        ''' or aborting the client afterwards is left to whoever owns it.
        ''' </summary>
        Public Function invioPrescritto(ByVal InvioPrescrittoRichiesta As InvioPrescrittoRichiesta) As InvioPrescrittoRicevuta
            Dim inValue As invioPrescrittoRequest = New invioPrescrittoRequest()
            inValue.InvioPrescrittoRichiesta = InvioPrescrittoRichiesta
            ' Calling through the interface reaches the method that implements
            ' invioPrescrittoPT.invioPrescritto, because on the class itself the name
            ' invioPrescritto belongs to this payload-level function.
            Dim retVal As invioPrescrittoResponse = CType(Me,invioPrescrittoPT).invioPrescritto(inValue)
            ' The request and response wrappers stay internal, and the caller gets just the
            ' receipt object carried in the response body.
            Return retVal.InvioPrescrittoRicevuta
        End Function
    End Class
    
End Namespace
