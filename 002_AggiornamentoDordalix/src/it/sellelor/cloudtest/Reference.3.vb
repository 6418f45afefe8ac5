' Holds the record classes exchanged with a SOAP-encoded web service: eight detail types
' (vaccinazione, farmaco, prescrizione, ricovero, stiledivita, allergia, esenzione, contatto),
' each paired with a wrapper class whose single property holds an array of them. Every class is a
' set of private fields behind pass-through properties, so the XmlSerializer's SOAP mapping, not
' logic here, decides how data travels. Each public property becomes an element named after it,
' and the class name becomes the encoded type name in the namespace given by SoapType. Detail
' records refer to one another only through string values such as id_paziente and id_patologia,
' and nothing here checks those links. Every Date member is narrowed to a calendar date on the
' wire, and no setter validates or converts what it receives.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace it.sellelor.cloudtest
    
    ''' <summary>
    ''' The attribute block serves several consumers. Serializable lets runtime formatters copy the
    ''' object field by field, private backing fields included. DebuggerStepThrough makes the
    ''' debugger step over these accessors. DesignerCategory("code") makes design-time tools open
    ''' the file as code rather than as a designer surface. SoapType puts the encoded type, named
    ''' after the class, in the service namespace, so renaming the class changes the type name the
    ''' service sees, while renaming a backing field affects only field-based serialization.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="urn:FIMMGwsdl")>  _
    Public Class vaccinazione
        
        ''' <summary>
        ''' Key of this record, kept as text. Nothing here parses or checks it, so an empty string,
        ''' Nothing or a non-numeric value is stored exactly as given.
        ''' </summary>
        Private id_vaccinazioneField As String
        
        ''' <summary>
        ''' String value for id_paziente, a property name that every detail class in this file
        ''' declares. Matching records across classes has to go through such strings, because no
        ''' object references link them.
        ''' </summary>
        Private id_pazienteField As String
        
        ''' <summary>
        ''' Date is a value type, so an unassigned datavacc holds Date.MinValue (1 January of year
        ''' 1) rather than being absent. No companion flag member exists to suppress it, so callers
        ''' must set it or that minimum date is what gets serialized.
        ''' </summary>
        Private datavaccField As Date
        
        Private codvaccinoField As String
        
        Private descvaccinoField As String
        
        Private minsanvaccinoField As String
        
        Private validitaField As String
        
        Private datarichiamoField As Date
        
        Private progressivoField As String
        
        Private noteField As String
        
        Private data_insField As Date
        
        Private data_aggField As Date
        
        Private id_usr_aggField As String
        
        Private descfarmacoField As String
        
        Private classerischioField As String
        
        ''' <summary>
        ''' The getter returns the backing field and the setter stores value unchanged, the same
        ''' pattern every property in this file follows. Any constraint on these values therefore
        ''' has to be enforced by callers or by the service, not here.
        ''' </summary>
        Public Property id_vaccinazione() As String
            Get
                Return Me.id_vaccinazioneField
            End Get
            Set
                Me.id_vaccinazioneField = value
            End Set
        End Property
        
        Public Property id_paziente() As String
            Get
                Return Me.id_pazienteField
            End Get
            Set
                Me.id_pazienteField = value
            End Set
        End Property
        
        ''' <summary>
        ''' DataType date makes the serializer write only the calendar part in yyyy-MM-dd form, so
        ''' the time of day is lost on a round trip. For example, 15 March 2021 at 14:30 goes out as
        ''' 2021-03-15 and reads back as midnight of that day.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(DataType:="date")>  _
        Public Property datavacc() As Date
            Get
                Return Me.datavaccField
            End Get
            Set
                Me.datavaccField = value
            End Set
        End Property
        
        Public Property codvaccino() As String
            Get
                Return Me.codvaccinoField
            End Get
            Set
                Me.codvaccinoField = value
            End Set
        End Property
        
        Public Property descvaccino() As String
            Get
                Return Me.descvaccinoField
            End Get
            Set
                Me.descvaccinoField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Held as String, so a code with leading zeros such as "012" keeps them, which a numeric
        ''' type would drop.
        ''' </summary>
        Public Property minsanvaccino() As String
            Get
                Return Me.minsanvaccinoField
            End Get
            Set
                Me.minsanvaccinoField = value
            End Set
        End Property
        
        Public Property validita() As String
            Get
                Return Me.validitaField
            End Get
            Set
                Me.validitaField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Same date-only mapping as datavacc. A record that never had datarichiamo set still
        ''' carries Date.MinValue and sends it as 0001-01-01, so readers cannot tell "not set" from
        ''' that date.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(DataType:="date")>  _
        Public Property datarichiamo() As Date
            Get
                Return Me.datarichiamoField
            End Get
            Set
                Me.datarichiamoField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Held as String, so any sorting on it is textual. For example, "10" sorts before "9"
        ''' unless callers pad the values or convert them first.
        ''' </summary>
        Public Property progressivo() As String
            Get
                Return Me.progressivoField
            End Get
            Set
                Me.progressivoField = value
            End Set
        End Property
        
        Public Property note() As String
            Get
                Return Me.noteField
            End Get
            Set
                Me.noteField = value
            End Set
        End Property
        
        ''' <summary>
        ''' data_ins and data_agg use underscored names here and in prescrizione, while the other
        ''' six detail classes expose datains and dataup instead. Element names come from property
        ''' names, so code copying these stamps between classes must map the names by hand.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(DataType:="date")>  _
        Public Property data_ins() As Date
            Get
                Return Me.data_insField
            End Get
            Set
                Me.data_insField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Serialized as a bare date like data_ins, so two changes made on the same day look
        ''' identical once sent.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(DataType:="date")>  _
        Public Property data_agg() As Date
            Get
                Return Me.data_aggField
            End Get
            Set
                Me.data_aggField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Present in every detail class in this file, always as a plain String that is never
        ''' checked against anything in this code.
        ''' </summary>
        Public Property id_usr_agg() As String
            Get
                Return Me.id_usr_aggField
            End Get
            Set
                Me.id_usr_aggField = value
            End Set
        End Property
        
        Public Property descfarmaco() As String
            Get
                Return Me.descfarmacoField
            End Get
            Set
                Me.descfarmacoField = value
            End Set
        End Property
        
        Public Property classerischio() As String
            Get
                Return Me.classerischioField
            End Get
            Set
                Me.classerischioField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Wrapper that carries many vaccinazione records as one SOAP-encoded value. The same shape
    ''' repeats for every detail class: one array property whose name is "id" followed by the
    ''' wrapper's own class name.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="urn:FIMMGwsdl")>  _
    Public Class vaccinazioni
        
        ''' <summary>
        ''' The array starts as Nothing, so a freshly built wrapper has no list at all. That is a
        ''' different state from an empty array of length zero, and readers must test for Nothing
        ''' before reading Length or looping.
        ''' </summary>
        Private idvaccinazioniField() As vaccinazione
        
        ''' <summary>
        ''' The getter hands out the stored array itself, not a copy. Changing an element through
        ''' the returned array changes this wrapper's content, while the setter replaces the whole
        ''' reference.
        ''' </summary>
        Public Property idvaccinazioni() As vaccinazione()
            Get
                Return Me.idvaccinazioniField
            End Get
            Set
                Me.idvaccinazioniField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Record with 28 members, second only to prescrizione. Like vaccinazione it is a flat value
    ''' holder whose wire shape is fixed by property names, DataType hints and the SoapType
    ''' namespace, so adding a property adds an element to every serialized farmaco.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="urn:FIMMGwsdl")>  _
    Public Class farmaco
        
        Private id_farmacoField As String
        
        Private id_pazienteField As String
        
        Private tipoplgField As String
        
        Private codplgField As String
        
        ''' <summary>
        ''' Text reference whose property name also appears in prescrizione, esenzione and contatto.
        ''' Nothing in these classes resolves it to a record.
        ''' </summary>
        Private id_patologiaField As String
        
        ''' <summary>
        ''' Same property name as in allergia, so a farmaco and allergie entries can be compared on
        ''' codatc directly. Any such matching is done by callers, not here.
        ''' </summary>
        Private codatcField As String
        
        Private descrizmolecolaField As String
        
        ''' <summary>
        ''' Spelled cdoprinatt, unlike the princ_att naming in allergia. Because the property name
        ''' is the element name, correcting the spelling would rename the element on the wire.
        ''' </summary>
        Private cdoprinattField As String
        
        Private descrprinattField As String
        
        Private codaicField As String
        
        Private descrfarmField As String
        
        Private confezioneField As String
        
        Private dataprescrField As Date
        
        Private codicd9prescrField As String
        
        Private descrdiagnosiField As String
        
        Private tiporicettaField As String
        
        Private notericField As String
        
        ''' <summary>
        ''' Declared as String even though its property carries DataType positiveInteger. The text
        ''' is kept verbatim, so a value like "0", "-1" or "2.5" is stored without complaint and
        ''' this class does not convert it.
        ''' </summary>
        Private numconfField As String
        
        Private concedibilitaField As String
        
        Private continuativoField As String
        
        Private posologiaField As String
        
        Private suggerimentoField As String
        
        ''' <summary>
        ''' Kept as String, so amounts are neither rounded nor parsed here. The decimal separator
        ''' stays whatever the caller wrote, which means "12,50" and "12.50" are different values to
        ''' this class.
        ''' </summary>
        Private costoField As String
        
        Private codeseField As String
        
        Private noteField As String
        
        Private datainsField As Date
        
        Private dataupField As Date
        
        Private id_usr_aggField As String
        
        Public Property id_farmaco() As String
            Get
                Return Me.id_farmacoField
            End Get
            Set
                Me.id_farmacoField = value
            End Set
        End Property
        
        Public Property id_paziente() As String
            Get
                Return Me.id_pazienteField
            End Get
            Set
                Me.id_pazienteField = value
            End Set
        End Property
        
        Public Property tipoplg() As String
            Get
                Return Me.tipoplgField
            End Get
            Set
                Me.tipoplgField = value
            End Set
        End Property
        
        Public Property codplg() As String
            Get
                Return Me.codplgField
            End Get
            Set
                Me.codplgField = value
            End Set
        End Property
        
        Public Property id_patologia() As String
            Get
                Return Me.id_patologiaField
            End Get
            Set
                Me.id_patologiaField = value
            End Set
        End Property
        
        Public Property codatc() As String
            Get
                Return Me.codatcField
            End Get
            Set
                Me.codatcField = value
            End Set
        End Property
        
        Public Property descrizmolecola() As String
            Get
                Return Me.descrizmolecolaField
            End Get
            Set
                Me.descrizmolecolaField = value
            End Set
        End Property
        
        Public Property cdoprinatt() As String
            Get
                Return Me.cdoprinattField
            End Get
            Set
                Me.cdoprinattField = value
            End Set
        End Property
        
        Public Property descrprinatt() As String
            Get
                Return Me.descrprinattField
            End Get
            Set
                Me.descrprinattField = value
            End Set
        End Property
        
        Public Property codaic() As String
            Get
                Return Me.codaicField
            End Get
            Set
                Me.codaicField = value
            End Set
        End Property
        
        Public Property descrfarm() As String
            Get
                Return Me.descrfarmField
            End Get
            Set
                Me.descrfarmField = value
            End Set
        End Property
        
        Public Property confezione() As String
            Get
                Return Me.confezioneField
            End Get
            Set
                Me.confezioneField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(DataType:="date")>  _
        Public Property dataprescr() As Date
            Get
                Return Me.dataprescrField
            End Get
            Set
                Me.dataprescrField = value
            End Set
        End Property
        
        ''' <summary>
        ''' This property name is shared with prescrizione. ricovero, esenzione and contatto have
        ''' properties whose names also contain icd9 but are spelled differently
        ''' (codiceICD9ingresso, codICD9probl, cod_icd9), so generic code cannot read all of them
        ''' under one name.
        ''' </summary>
        Public Property codicd9prescr() As String
            Get
                Return Me.codicd9prescrField
            End Get
            Set
                Me.codicd9prescrField = value
            End Set
        End Property
        
        Public Property descrdiagnosi() As String
            Get
                Return Me.descrdiagnosiField
            End Get
            Set
                Me.descrdiagnosiField = value
            End Set
        End Property
        
        Public Property tiporicetta() As String
            Get
                Return Me.tiporicettaField
            End Get
            Set
                Me.tiporicettaField = value
            End Set
        End Property
        
        Public Property noteric() As String
            Get
                Return Me.notericField
            End Get
            Set
                Me.notericField = value
            End Set
        End Property
        
        ''' <summary>
        ''' positiveInteger makes the serializer label the text with that XML Schema type. Because
        ''' the property is a String, the caller supplies the digits, so a count of 3 must be set as
        ''' "3".
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(DataType:="positiveInteger")>  _
        Public Property numconf() As String
            Get
                Return Me.numconfField
            End Get
            Set
                Me.numconfField = value
            End Set
        End Property
        
        Public Property concedibilita() As String
            Get
                Return Me.concedibilitaField
            End Get
            Set
                Me.concedibilitaField = value
            End Set
        End Property
        
        Public Property continuativo() As String
            Get
                Return Me.continuativoField
            End Get
            Set
                Me.continuativoField = value
            End Set
        End Property
        
        Public Property posologia() As String
            Get
                Return Me.posologiaField
            End Get
            Set
                Me.posologiaField = value
            End Set
        End Property
        
        Public Property suggerimento() As String
            Get
                Return Me.suggerimentoField
            End Get
            Set
                Me.suggerimentoField = value
            End Set
        End Property
        
        Public Property costo() As String
            Get
                Return Me.costoField
            End Get
            Set
                Me.costoField = value
            End Set
        End Property
        
        Public Property codese() As String
            Get
                Return Me.codeseField
            End Get
            Set
                Me.codeseField = value
            End Set
        End Property
        
        Public Property note() As String
            Get
                Return Me.noteField
            End Get
            Set
                Me.noteField = value
            End Set
        End Property
        
        ''' <summary>
        ''' datains and dataup here follow the unseparated naming of farmaco, ricovero, stiledivita,
        ''' allergia, esenzione and contatto. Both are date-only on the wire.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(DataType:="date")>  _
        Public Property datains() As Date
            Get
                Return Me.datainsField
            End Get
            Set
                Me.datainsField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(DataType:="date")>  _
        Public Property dataup() As Date
            Get
                Return Me.dataupField
            End Get
            Set
                Me.dataupField = value
            End Set
        End Property
        
        Public Property id_usr_agg() As String
            Get
                Return Me.id_usr_aggField
            End Get
            Set
                Me.id_usr_aggField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Wrapper for an array of farmaco, built like vaccinazioni. A Nothing list and a zero-length
    ''' list are distinct states the caller must handle.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="urn:FIMMGwsdl")>  _
    Public Class farmaci
        
        Private idfarmaciField() As farmaco
        
        Public Property idfarmaci() As farmaco()
            Get
                Return Me.idfarmaciField
            End Get
            Set
                Me.idfarmaciField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Largest record in the file, with 30 members, five of them Date values narrowed to calendar
    ''' dates. Unlike farmaco, it names its stamp pair data_ins and data_agg.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="urn:FIMMGwsdl")>  _
    Public Class prescrizione
        
        Private id_pazienteField As String
        
        Private id_prescrizioneField As String
        
        Private codplgField As String
        
        Private tipoplgField As String
        
        Private codnomcartField As String
        
        Private tipoprestField As String
        
        Private codnomnazField As String
        
        Private codnomregField As String
        
        Private tiponomenField As String
        
        Private descresameField As String
        
        ''' <summary>
        ''' No rule orders dataesecuz after dataprescr. A dataesecuz earlier than dataprescr, or one
        ''' left at Date.MinValue, is kept and sent as is.
        ''' </summary>
        Private dataprescrField As Date
        
        Private dataesecuzField As Date
        
        Private id_patologiaField As String
        
        Private codicd9prescrField As String
        
        Private diagnosiField As String
        
        Private tiporicettaField As String
        
        Private differibilitaField As String
        
        ''' <summary>
        ''' Unlike farmaco's numconf, quantitaesame and numesami carry no DataType hint, so the
        ''' serializer maps them as ordinary strings.
        ''' </summary>
        Private quantitaesameField As String
        
        Private numesamiField As String
        
        Private concedibilitaField As String
        
        Private patologicoField As String
        
        Private suggerimentoField As String
        
        ''' <summary>
        ''' Named costoprest here but costo in farmaco. Like that member, it is text, not a number.
        ''' </summary>
        Private costoprestField As String
        
        ''' <summary>
        ''' Spelled codesenzione here, while farmaco and esenzione use codese, so copying between
        ''' these classes must be done explicitly, member by member.
        ''' </summary>
        Private codesenzioneField As String
        
        ''' <summary>
        ''' A Date like the others, so an unset followup is indistinguishable from Date.MinValue
        ''' once serialized.
        ''' </summary>
        Private followupField As Date
        
        Private noteField As String
        
        Private cupField As String
        
        Private data_insField As Date
        
        Private data_aggField As Date
        
        Private id_usr_aggField As String
        
        Public Property id_paziente() As String
            Get
                Return Me.id_pazienteField
            End Get
            Set
                Me.id_pazienteField = value
            End Set
        End Property
        
        Public Property id_prescrizione() As String
            Get
                Return Me.id_prescrizioneField
            End Get
            Set
                Me.id_prescrizioneField = value
            End Set
        End Property
        
        Public Property codplg() As String
            Get
                Return Me.codplgField
            End Get
            Set
                Me.codplgField = value
            End Set
        End Property
        
        Public Property tipoplg() As String
            Get
                Return Me.tipoplgField
            End Get
            Set
                Me.tipoplgField = value
            End Set
        End Property
        
        Public Property codnomcart() As String
            Get
                Return Me.codnomcartField
            End Get
            Set
                Me.codnomcartField = value
            End Set
        End Property
        
        Public Property tipoprest() As String
            Get
                Return Me.tipoprestField
            End Get
            Set
                Me.tipoprestField = value
            End Set
        End Property
        
        Public Property codnomnaz() As String
            Get
                Return Me.codnomnazField
            End Get
            Set
                Me.codnomnazField = value
            End Set
        End Property
        
        Public Property codnomreg() As String
            Get
                Return Me.codnomregField
            End Get
            Set
                Me.codnomregField = value
            End Set
        End Property
        
        Public Property tiponomen() As String
            Get
                Return Me.tiponomenField
            End Get
            Set
                Me.tiponomenField = value
            End Set
        End Property
        
        Public Property descresame() As String
            Get
                Return Me.descresameField
            End Get
            Set
                Me.descresameField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(DataType:="date")>  _
        Public Property dataprescr() As Date
            Get
                Return Me.dataprescrField
            End Get
            Set
                Me.dataprescrField = value
            End Set
        End Property
        
        ''' <summary>
        ''' dataesecuz is a date-only element as well. Because a Date can never be Nothing, a
        ''' missing value can only show up as the minimum date.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(DataType:="date")>  _
        Public Property dataesecuz() As Date
            Get
                Return Me.dataesecuzField
            End Get
            Set
                Me.dataesecuzField = value
            End Set
        End Property
        
        Public Property id_patologia() As String
            Get
                Return Me.id_patologiaField
            End Get
            Set
                Me.id_patologiaField = value
            End Set
        End Property
        
        Public Property codicd9prescr() As String
            Get
                Return Me.codicd9prescrField
            End Get
            Set
                Me.codicd9prescrField = value
            End Set
        End Property
        
        Public Property diagnosi() As String
            Get
                Return Me.diagnosiField
            End Get
            Set
                Me.diagnosiField = value
            End Set
        End Property
        
        Public Property tiporicetta() As String
            Get
                Return Me.tiporicettaField
            End Get
            Set
                Me.tiporicettaField = value
            End Set
        End Property
        
        Public Property differibilita() As String
            Get
                Return Me.differibilitaField
            End Get
            Set
                Me.differibilitaField = value
            End Set
        End Property
        
        Public Property quantitaesame() As String
            Get
                Return Me.quantitaesameField
            End Get
            Set
                Me.quantitaesameField = value
            End Set
        End Property
        
        Public Property numesami() As String
            Get
                Return Me.numesamiField
            End Get
            Set
                Me.numesamiField = value
            End Set
        End Property
        
        Public Property concedibilita() As String
            Get
                Return Me.concedibilitaField
            End Get
            Set
                Me.concedibilitaField = value
            End Set
        End Property
        
        Public Property patologico() As String
            Get
                Return Me.patologicoField
            End Get
            Set
                Me.patologicoField = value
            End Set
        End Property
        
        Public Property suggerimento() As String
            Get
                Return Me.suggerimentoField
            End Get
            Set
                Me.suggerimentoField = value
            End Set
        End Property
        
        Public Property costoprest() As String
            Get
                Return Me.costoprestField
            End Get
            Set
                Me.costoprestField = value
            End Set
        End Property
        
        Public Property codesenzione() As String
            Get
                Return Me.codesenzioneField
            End Get
            Set
                Me.codesenzioneField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Date-only element. When followup is compared with dataprescr, the time of day is already
        ''' gone after a round trip, so same-day values compare as equal.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(DataType:="date")>  _
        Public Property followup() As Date
            Get
                Return Me.followupField
            End Get
            Set
                Me.followupField = value
            End Set
        End Property
        
        Public Property note() As String
            Get
                Return Me.noteField
            End Get
            Set
                Me.noteField = value
            End Set
        End Property
        
        Public Property cup() As String
            Get
                Return Me.cupField
            End Get
            Set
                Me.cupField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(DataType:="date")>  _
        Public Property data_ins() As Date
            Get
                Return Me.data_insField
            End Get
            Set
                Me.data_insField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(DataType:="date")>  _
        Public Property data_agg() As Date
            Get
                Return Me.data_aggField
            End Get
            Set
                Me.data_aggField = value
            End Set
        End Property
        
        Public Property id_usr_agg() As String
            Get
                Return Me.id_usr_aggField
            End Get
            Set
                Me.id_usr_aggField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Wrapper for an array of prescrizione. Its getter returns the live array, so sharing one
    ''' wrapper between callers shares their edits.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="urn:FIMMGwsdl")>  _
    Public Class prescrizioni
        
        Private idprescrizioniField() As prescrizione
        
        Public Property idprescrizioni() As prescrizione()
            Get
                Return Me.idprescrizioniField
            End Get
            Set
                Me.idprescrizioniField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Record with a paired set of ingresso and dimissione members: each side has an id_problema
    ''' value, a code whose name contains ICD9, and a text, plus its own date. id_paziente is
    ''' declared late here, after note, but element names and not positions identify members.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="urn:FIMMGwsdl")>  _
    Public Class ricovero
        
        Private id_ricoveroField As String
        
        Private id_problemaingressoField As String
        
        Private codiceICD9ingressoField As String
        
        Private diagnosingressoField As String
        
        Private nomestruttField As String
        
        Private repartoField As String
        
        ''' <summary>
        ''' dataingresso and datadimissione are plain Date values. A ricovero with no datadimissione
        ''' can only show that through Date.MinValue, and nothing checks datadimissione against
        ''' dataingresso.
        ''' </summary>
        Private dataingressoField As Date
        
        Private datadimissioneField As Date
        
        Private id_problemadimissioneField As String
        
        Private codiceICD9dimissField As String
        
        Private diagnosidimissField As String
        
        Private noteField As String
        
        Private id_pazienteField As String
        
        Private datainsField As Date
        
        Private dataupField As Date
        
        Private id_usr_aggField As String
        
        Public Property id_ricovero() As String
            Get
                Return Me.id_ricoveroField
            End Get
            Set
                Me.id_ricoveroField = value
            End Set
        End Property
        
        Public Property id_problemaingresso() As String
            Get
                Return Me.id_problemaingressoField
            End Get
            Set
                Me.id_problemaingressoField = value
            End Set
        End Property
        
        Public Property codiceICD9ingresso() As String
            Get
                Return Me.codiceICD9ingressoField
            End Get
            Set
                Me.codiceICD9ingressoField = value
            End Set
        End Property
        
        Public Property diagnosingresso() As String
            Get
                Return Me.diagnosingressoField
            End Get
            Set
                Me.diagnosingressoField = value
            End Set
        End Property
        
        Public Property nomestrutt() As String
            Get
                Return Me.nomestruttField
            End Get
            Set
                Me.nomestruttField = value
            End Set
        End Property
        
        Public Property reparto() As String
            Get
                Return Me.repartoField
            End Get
            Set
                Me.repartoField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(DataType:="date")>  _
        Public Property dataingresso() As Date
            Get
                Return Me.dataingressoField
            End Get
            Set
                Me.dataingressoField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Date-only mapping. For example, a datadimissione of 2021-03-15 23:59 and one of
        ''' 2021-03-15 00:01 both travel as 2021-03-15.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(DataType:="date")>  _
        Public Property datadimissione() As Date
            Get
                Return Me.datadimissioneField
            End Get
            Set
                Me.datadimissioneField = value
            End Set
        End Property
        
        Public Property id_problemadimissione() As String
            Get
                Return Me.id_problemadimissioneField
            End Get
            Set
                Me.id_problemadimissioneField = value
            End Set
        End Property
        
        Public Property codiceICD9dimiss() As String
            Get
                Return Me.codiceICD9dimissField
            End Get
            Set
                Me.codiceICD9dimissField = value
            End Set
        End Property
        
        Public Property diagnosidimiss() As String
            Get
                Return Me.diagnosidimissField
            End Get
            Set
                Me.diagnosidimissField = value
            End Set
        End Property
        
        Public Property note() As String
            Get
                Return Me.noteField
            End Get
            Set
                Me.noteField = value
            End Set
        End Property
        
        Public Property id_paziente() As String
            Get
                Return Me.id_pazienteField
            End Get
            Set
                Me.id_pazienteField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(DataType:="date")>  _
        Public Property datains() As Date
            Get
                Return Me.datainsField
            End Get
            Set
                Me.datainsField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(DataType:="date")>  _
        Public Property dataup() As Date
            Get
                Return Me.dataupField
            End Get
            Set
                Me.dataupField = value
            End Set
        End Property
        
        Public Property id_usr_agg() As String
            Get
                Return Me.id_usr_aggField
            End Get
            Set
                Me.id_usr_aggField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Wrapper for an array of ricovero, with the same Nothing-versus-empty distinction as the
    ''' other wrappers.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="urn:FIMMGwsdl")>  _
    Public Class ricoveri
        
        Private idricoveriField() As ricovero
        
        Public Property idricoveri() As ricovero()
            Get
                Return Me.idricoveriField
            End Get
            Set
                Me.idricoveriField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Smallest detail record in the file, with 11 members, and the only one without a note member.
    ''' Its only note-like text is notealcool.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="urn:FIMMGwsdl")>  _
    Public Class stiledivita
        
        Private id_stiledivitaField As String
        
        Private id_pazienteField As String
        
        Private datavalutazioneField As Date
        
        Private attivitafisicaField As String
        
        ''' <summary>
        ''' statofumatore and quantitafumo are free text. Nothing ties them together, so a
        ''' quantitafumo can be filled in whatever statofumatore says.
        ''' </summary>
        Private statofumatoreField As String
        
        Private quantitafumoField As String
        
        Private alcoolField As String
        
        Private notealcoolField As String
        
        Private datainsField As Date
        
        Private dataupField As Date
        
        Private id_usr_aggField As String
        
        Public Property id_stiledivita() As String
            Get
                Return Me.id_stiledivitaField
            End Get
            Set
                Me.id_stiledivitaField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Only in this class does id_paziente carry DataType positiveInteger. Every other class
        ''' sends the same-named member as a plain string, so a value accepted elsewhere, such as
        ''' "0" or one with letters, gets a schema label it does not fit when sent through
        ''' stiledivita.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(DataType:="positiveInteger")>  _
        Public Property id_paziente() As String
            Get
                Return Me.id_pazienteField
            End Get
            Set
                Me.id_pazienteField = value
            End Set
        End Property
        
        ''' <summary>
        ''' datavalutazione is date-only on the wire and defaults to Date.MinValue if never set.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(DataType:="date")>  _
        Public Property datavalutazione() As Date
            Get
                Return Me.datavalutazioneField
            End Get
            Set
                Me.datavalutazioneField = value
            End Set
        End Property
        
        Public Property attivitafisica() As String
            Get
                Return Me.attivitafisicaField
            End Get
            Set
                Me.attivitafisicaField = value
            End Set
        End Property
        
        Public Property statofumatore() As String
            Get
                Return Me.statofumatoreField
            End Get
            Set
                Me.statofumatoreField = value
            End Set
        End Property
        
        Public Property quantitafumo() As String
            Get
                Return Me.quantitafumoField
            End Get
            Set
                Me.quantitafumoField = value
            End Set
        End Property
        
        Public Property alcool() As String
            Get
                Return Me.alcoolField
            End Get
            Set
                Me.alcoolField = value
            End Set
        End Property
        
        Public Property notealcool() As String
            Get
                Return Me.notealcoolField
            End Get
            Set
                Me.notealcoolField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(DataType:="date")>  _
        Public Property datains() As Date
            Get
                Return Me.datainsField
            End Get
            Set
                Me.datainsField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(DataType:="date")>  _
        Public Property dataup() As Date
            Get
                Return Me.dataupField
            End Get
            Set
                Me.dataupField = value
            End Set
        End Property
        
        Public Property id_usr_agg() As String
            Get
                Return Me.id_usr_aggField
            End Get
            Set
                Me.id_usr_aggField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Wrapper for an array of stiledivita. The array may hold Nothing entries, since neither the
    ''' setter nor the getter inspects the elements.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="urn:FIMMGwsdl")>  _
    Public Class stilidivita
        
        Private idstilidivitaField() As stiledivita
        
        Public Property idstilidivita() As stiledivita()
            Get
                Return Me.idstilidivitaField
            End Get
            Set
                Me.idstilidivitaField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Uses underscored names such as descr_molecola, farm_scat and princ_att, while farmaco uses
    ''' unseparated names such as descrizmolecola and descrprinatt. codatc is the only cod-prefixed
    ''' member the two classes share.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="urn:FIMMGwsdl")>  _
    Public Class allergia
        
        Private id_allergiaField As String
        
        Private id_pazienteField As String
        
        Private codatcField As String
        
        Private descr_molecolaField As String
        
        Private farm_scatField As String
        
        Private descr_farmField As String
        
        Private princ_attField As String
        
        Private desc_princ_attField As String
        
        Private eventoField As String
        
        ''' <summary>
        ''' data_ril is a date-only element. Unlike prescrizione's dates, it has no partner date
        ''' that could be compared with it.
        ''' </summary>
        Private data_rilField As Date
        
        Private noteField As String
        
        Private datainsField As Date
        
        Private dataupField As Date
        
        Private id_usr_aggField As String
        
        Public Property id_allergia() As String
            Get
                Return Me.id_allergiaField
            End Get
            Set
                Me.id_allergiaField = value
            End Set
        End Property
        
        Public Property id_paziente() As String
            Get
                Return Me.id_pazienteField
            End Get
            Set
                Me.id_pazienteField = value
            End Set
        End Property
        
        Public Property codatc() As String
            Get
                Return Me.codatcField
            End Get
            Set
                Me.codatcField = value
            End Set
        End Property
        
        Public Property descr_molecola() As String
            Get
                Return Me.descr_molecolaField
            End Get
            Set
                Me.descr_molecolaField = value
            End Set
        End Property
        
        Public Property farm_scat() As String
            Get
                Return Me.farm_scatField
            End Get
            Set
                Me.farm_scatField = value
            End Set
        End Property
        
        Public Property descr_farm() As String
            Get
                Return Me.descr_farmField
            End Get
            Set
                Me.descr_farmField = value
            End Set
        End Property
        
        Public Property princ_att() As String
            Get
                Return Me.princ_attField
            End Get
            Set
                Me.princ_attField = value
            End Set
        End Property
        
        Public Property desc_princ_att() As String
            Get
                Return Me.desc_princ_attField
            End Get
            Set
                Me.desc_princ_attField = value
            End Set
        End Property
        
        Public Property evento() As String
            Get
                Return Me.eventoField
            End Get
            Set
                Me.eventoField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(DataType:="date")>  _
        Public Property data_ril() As Date
            Get
                Return Me.data_rilField
            End Get
            Set
                Me.data_rilField = value
            End Set
        End Property
        
        Public Property note() As String
            Get
                Return Me.noteField
            End Get
            Set
                Me.noteField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(DataType:="date")>  _
        Public Property datains() As Date
            Get
                Return Me.datainsField
            End Get
            Set
                Me.datainsField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(DataType:="date")>  _
        Public Property dataup() As Date
            Get
                Return Me.dataupField
            End Get
            Set
                Me.dataupField = value
            End Set
        End Property
        
        Public Property id_usr_agg() As String
            Get
                Return Me.id_usr_aggField
            End Get
            Set
                Me.id_usr_aggField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Wrapper for an array of allergia. Assigning the same array to two wrappers makes them share
    ''' the same elements.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="urn:FIMMGwsdl")>  _
    Public Class allergie
        
        Private idallergieField() As allergia
        
        Public Property idallergie() As allergia()
            Get
                Return Me.idallergieField
            End Get
            Set
                Me.idallergieField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Record with a validity range given by datastart and datastop, plus two codes, codese and
    ''' cod_ese_reg, held as separate strings that nothing here reconciles.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="urn:FIMMGwsdl")>  _
    Public Class esenzione
        
        Private id_esenzioneField As String
        
        Private id_pazienteField As String
        
        Private codeseField As String
        
        Private desc_eseField As String
        
        Private cod_ese_regField As String
        
        Private diagnosiField As String
        
        ''' <summary>
        ''' datastart and datastop are independent Date values. A datastop before datastart, or one
        ''' never set and so equal to Date.MinValue, is kept unchanged, and code that tests whether
        ''' a day falls inside the range must decide how to treat that minimum value.
        ''' </summary>
        Private datastartField As Date
        
        Private datastopField As Date
        
        Private noteField As String
        
        ''' <summary>
        ''' Named codICD9probl here, a third spelling beside codicd9prescr and codiceICD9ingresso,
        ''' so it must be mapped by name.
        ''' </summary>
        Private codICD9problField As String
        
        Private id_patologiaField As String
        
        Private datainsField As Date
        
        Private dataupField As Date
        
        Private id_usr_aggField As String
        
        Public Property id_esenzione() As String
            Get
                Return Me.id_esenzioneField
            End Get
            Set
                Me.id_esenzioneField = value
            End Set
        End Property
        
        Public Property id_paziente() As String
            Get
                Return Me.id_pazienteField
            End Get
            Set
                Me.id_pazienteField = value
            End Set
        End Property
        
        Public Property codese() As String
            Get
                Return Me.codeseField
            End Get
            Set
                Me.codeseField = value
            End Set
        End Property
        
        Public Property desc_ese() As String
            Get
                Return Me.desc_eseField
            End Get
            Set
                Me.desc_eseField = value
            End Set
        End Property
        
        Public Property cod_ese_reg() As String
            Get
                Return Me.cod_ese_regField
            End Get
            Set
                Me.cod_ese_regField = value
            End Set
        End Property
        
        Public Property diagnosi() As String
            Get
                Return Me.diagnosiField
            End Get
            Set
                Me.diagnosiField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(DataType:="date")>  _
        Public Property datastart() As Date
            Get
                Return Me.datastartField
            End Get
            Set
                Me.datastartField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Date-only on the wire. A range of one day therefore has datastart equal to datastop
        ''' after a round trip, whatever times were set.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(DataType:="date")>  _
        Public Property datastop() As Date
            Get
                Return Me.datastopField
            End Get
            Set
                Me.datastopField = value
            End Set
        End Property
        
        Public Property note() As String
            Get
                Return Me.noteField
            End Get
            Set
                Me.noteField = value
            End Set
        End Property
        
        Public Property codICD9probl() As String
            Get
                Return Me.codICD9problField
            End Get
            Set
                Me.codICD9problField = value
            End Set
        End Property
        
        Public Property id_patologia() As String
            Get
                Return Me.id_patologiaField
            End Get
            Set
                Me.id_patologiaField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(DataType:="date")>  _
        Public Property datains() As Date
            Get
                Return Me.datainsField
            End Get
            Set
                Me.datainsField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(DataType:="date")>  _
        Public Property dataup() As Date
            Get
                Return Me.dataupField
            End Get
            Set
                Me.dataupField = value
            End Set
        End Property
        
        Public Property id_usr_agg() As String
            Get
                Return Me.id_usr_aggField
            End Get
            Set
                Me.id_usr_aggField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Wrapper for an array of esenzione, following the same pattern as the other wrappers in this
    ''' file.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="urn:FIMMGwsdl")>  _
    Public Class esenzioni
        
        Private idesenzioniField() As esenzione
        
        Public Property idesenzioni() As esenzione()
            Get
                Return Me.idesenzioniField
            End Get
            Set
                Me.idesenzioniField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' The only detail class that has a member whose type is neither String nor Date. Its
    ''' audit-style members follow the datains and dataup naming.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="urn:FIMMGwsdl")>  _
    Public Class contatto
        
        Private id_contattoField As String
        
        Private id_pazienteField As String
        
        ''' <summary>
        ''' The one member in the file typed as tipoContatto rather than String, Date or an array,
        ''' so its wire form follows that type's own serialization mapping instead of a plain
        ''' string.
        ''' </summary>
        Private tipoField As tipoContatto
        
        Private cod_icd9Field As String
        
        Private descr_probField As String
        
        Private data_contattoField As Date
        
        Private risoluzioneField As String
        
        Private noteField As String
        
        Private id_patologiaField As String
        
        Private datainsField As Date
        
        Private dataupField As Date
        
        Private id_usr_aggField As String
        
        Public Property id_contatto() As String
            Get
                Return Me.id_contattoField
            End Get
            Set
                Me.id_contattoField = value
            End Set
        End Property
        
        Public Property id_paziente() As String
            Get
                Return Me.id_pazienteField
            End Get
            Set
                Me.id_pazienteField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Pass-through like the other properties. No initial value is assigned, so a new contatto
        ''' holds the default value of tipoContatto until a caller sets it.
        ''' </summary>
        Public Property tipo() As tipoContatto
            Get
                Return Me.tipoField
            End Get
            Set
                Me.tipoField = value
            End Set
        End Property
        
        Public Property cod_icd9() As String
            Get
                Return Me.cod_icd9Field
            End Get
            Set
                Me.cod_icd9Field = value
            End Set
        End Property
        
        Public Property descr_prob() As String
            Get
                Return Me.descr_probField
            End Get
            Set
                Me.descr_probField = value
            End Set
        End Property
        
        ''' <summary>
        ''' data_contatto is date-only, so two contatto records on the same day cannot be ordered by
        ''' this member alone.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(DataType:="date")>  _
        Public Property data_contatto() As Date
            Get
                Return Me.data_contattoField
            End Get
            Set
                Me.data_contattoField = value
            End Set
        End Property
        
        Public Property risoluzione() As String
            Get
                Return Me.risoluzioneField
            End Get
            Set
                Me.risoluzioneField = value
            End Set
        End Property
        
        Public Property note() As String
            Get
                Return Me.noteField
            End Get
            Set
                Me.noteField = value
            End Set
        End Property
        
        Public Property id_patologia() As String
            Get
                Return Me.id_patologiaField
            End Get
            Set
                Me.id_patologiaField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(DataType:="date")>  _
        Public Property datains() As Date
            Get
                Return Me.datainsField
            End Get
            Set
                Me.datainsField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(DataType:="date")>  _
        Public Property dataup() As Date
            Get
                Return Me.dataupField
            End Get
            Set
                Me.dataupField = value
            End Set
        End Property
        
        Public Property id_usr_agg() As String
            Get
                Return Me.id_usr_aggField
            End Get
            Set
                Me.id_usr_aggField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Wrapper for an array of contatto, and the last of the eight array holders in this file.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="urn:FIMMGwsdl")>  _
    Public Class contatti
        
        Private idcontattiField() As contatto
        
        ''' <summary>
        ''' Returns the stored array reference directly. Readers get Nothing until a caller assigns
        ''' an array.
        ''' </summary>
        Public Property idcontatti() As contatto()
            Get
                Return Me.idcontattiField
            End Get
            Set
                Me.idcontattiField = value
            End Set
        End Property
    End Class
    
End Namespace
