' Defines the data shapes exchanged with a SOAP service whose encoded types sit in the
' urn:FIMMGwsdl namespace, plus the argument objects handed back when an asynchronous call to that
' service finishes. The data classes are plain property bags: XmlSerializer reads their SoapType
' and SoapElement attributes to map each property to an encoded element and nests them, so
' cartelle holds cartella items, a cartella holds a periodiassistenza wrapper, and that wrapper
' holds periodoassistenza items. Each CompletedEventArgs class stores the raw results array of one
' operation and exposes its first entry, typed, through Result, after checking for failure or
' cancellation. The data classes share no state and need no call order; their fields stay Nothing,
' or the Date default, until code or deserialization sets them.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace it.sellelor.cloudtest

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="urn:FIMMGwsdl")>  _
    Partial Public Class periodoassistenza

        ''' <summary>
        ''' One period record of the encoded type. Each property below is a bare get/set over its
        ''' own backing field, so assigning a value runs no validation and has no side effect.
        ''' Serializable lets instances go through runtime serialization as well as SOAP, and
        ''' DebuggerStepThrough makes the debugger step over these trivial accessors instead of
        ''' stopping in them.
        ''' </summary>
        Private id_periodoassistenzaField As String

        ''' <summary>
        ''' Plain text with no DataType, unlike numeroDatiPaziente.id_paziente, which is tagged
        ''' positiveInteger; the same name carries a different schema type in the two classes, so a
        ''' value copied between them should be digits only.
        ''' </summary>
        Private id_pazienteField As String

        Private id_utenteField As String

        ''' <summary>
        ''' Date is a value type, so this field can never hold Nothing; when the element is absent
        ''' or never set, it reads as the Date default rather than as "missing", and callers that
        ''' need to tell "no date" apart must compare against that default.
        ''' </summary>
        Private datasceltaField As Date

        ''' <summary>
        ''' Same value-type rule as datasceltaField: a record with no revocation still carries a
        ''' Date here, equal to the type's default unless something set it.
        ''' </summary>
        Private datarevocaField As Date

        Private causarevocaField As String

        Private datainsField As Date

        Private dataupField As Date

        Private id_usr_aggField As String

        Public Property id_periodoassistenza() As String
            Get
                Return Me.id_periodoassistenzaField
            End Get
            Set(ByVal value As String)
                Me.id_periodoassistenzaField = value
            End Set
        End Property

        Public Property id_paziente() As String
            Get
                Return Me.id_pazienteField
            End Get
            Set(ByVal value As String)
                Me.id_pazienteField = value
            End Set
        End Property

        ''' <summary>
        ''' Untagged string here, while utente.id_utente is tagged positiveInteger, so this value is
        ''' not checked or typed as a number on this class.
        ''' </summary>
        Public Property id_utente() As String
            Get
                Return Me.id_utenteField
            End Get
            Set(ByVal value As String)
                Me.id_utenteField = value
            End Set
        End Property

        ''' <summary>
        ''' DataType "date" writes the value as xsd:date, the date part only. Any time of day is
        ''' dropped, so a value of 14:30 on some day comes back after a round trip as midnight of
        ''' that same day.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(DataType:="date")>  _
        Public Property datascelta() As Date
            Get
                Return Me.datasceltaField
            End Get
            Set(ByVal value As Date)
                Me.datasceltaField = value
            End Set
        End Property

        ''' <summary>
        ''' Also date-only on the wire, so comparisons made after a round trip should compare days,
        ''' not exact instants.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(DataType:="date")>  _
        Public Property datarevoca() As Date
            Get
                Return Me.datarevocaField
            End Get
            Set(ByVal value As Date)
                Me.datarevocaField = value
            End Set
        End Property

        ''' <summary>
        ''' Free text with no DataType; nothing here links its content to whether datarevoca was
        ''' set.
        ''' </summary>
        Public Property causarevoca() As String
            Get
                Return Me.causarevocaField
            End Get
            Set(ByVal value As String)
                Me.causarevocaField = value
            End Set
        End Property

        ''' <summary>
        ''' Date-only like the fields above, so two inserts on the same day are indistinguishable
        ''' once serialized.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(DataType:="date")>  _
        Public Property datains() As Date
            Get
                Return Me.datainsField
            End Get
            Set(ByVal value As Date)
                Me.datainsField = value
            End Set
        End Property

        ''' <summary>
        ''' Date-only as well; an update later on the same day as datains gives an equal value after
        ''' a round trip, not a greater one.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(DataType:="date")>  _
        Public Property dataup() As Date
            Get
                Return Me.dataupField
            End Get
            Set(ByVal value As Date)
                Me.dataupField = value
            End Set
        End Property

        ''' <summary>
        ''' Plain string with no DataType, serialized as ordinary text.
        ''' </summary>
        Public Property id_usr_agg() As String
            Get
                Return Me.id_usr_aggField
            End Get
            Set(ByVal value As String)
                Me.id_usr_aggField = value
            End Set
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="urn:FIMMGwsdl")>  _
    Partial Public Class periodiassistenza

        ''' <summary>
        ''' Wrapper whose only content is an array of periodoassistenza, serialized as a
        ''' SOAP-encoded array. The field starts as Nothing until assigned or filled by
        ''' deserialization, so readers should handle Nothing as well as a zero-length array before
        ''' looping.
        ''' </summary>
        Private idperiodiassistenzaField() As periodoassistenza

        ''' <summary>
        ''' The getter returns the stored array reference itself, not a copy, so changing an element
        ''' obtained through it changes this object's contents too.
        ''' </summary>
        Public Property idperiodiassistenza() As periodoassistenza()
            Get
                Return Me.idperiodiassistenzaField
            End Get
            Set(ByVal value As periodoassistenza())
                Me.idperiodiassistenzaField = value
            End Set
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="urn:FIMMGwsdl")>  _
    Partial Public Class cartella

        ''' <summary>
        ''' Aggregates the sections of one record: every property refers to its own object of the
        ''' named type, and each may be Nothing on its own, independent of the others, so a caller
        ''' reading farmaci cannot assume paziente is present or the reverse.
        ''' </summary>
        Private pazienteField As paziente

        Private periodiassistenzaField As periodiassistenza

        Private contattiField As contatti

        Private esenzioniField As esenzioni

        Private allergieField As allergie

        Private stilidivitaField As stilidivita

        Private ricoveriField As ricoveri

        Private prescrizioniField As prescrizioni

        Private farmaciField As farmaci

        Private vaccinazioniField As vaccinazioni

        Private certificatiField As certificati

        Private monitoraggiField As monitoraggi

        Private esitiField As esiti

        Private patologieField As patologie

        Private diariField As diari

        Private anamnesifamiliariField As anamnesifamiliari

        Private scadenziariField As scadenziari

        Public Property paziente() As paziente
            Get
                Return Me.pazienteField
            End Get
            Set(ByVal value As paziente)
                Me.pazienteField = value
            End Set
        End Property

        ''' <summary>
        ''' The same wrapper type that search_periodiassistenzaCompletedEventArgs returns on its
        ''' own, so code written to walk one can walk the other.
        ''' </summary>
        Public Property periodiassistenza() As periodiassistenza
            Get
                Return Me.periodiassistenzaField
            End Get
            Set(ByVal value As periodiassistenza)
                Me.periodiassistenzaField = value
            End Set
        End Property

        ''' <summary>
        ''' Same type that search_contattiCompletedEventArgs.Result returns alone.
        ''' </summary>
        Public Property contatti() As contatti
            Get
                Return Me.contattiField
            End Get
            Set(ByVal value As contatti)
                Me.contattiField = value
            End Set
        End Property

        ''' <summary>
        ''' Same type that search_esenzioniCompletedEventArgs.Result returns alone.
        ''' </summary>
        Public Property esenzioni() As esenzioni
            Get
                Return Me.esenzioniField
            End Get
            Set(ByVal value As esenzioni)
                Me.esenzioniField = value
            End Set
        End Property

        Public Property allergie() As allergie
            Get
                Return Me.allergieField
            End Get
            Set(ByVal value As allergie)
                Me.allergieField = value
            End Set
        End Property

        ''' <summary>
        ''' Same type that search_stilidivitaCompletedEventArgs.Result returns alone.
        ''' </summary>
        Public Property stilidivita() As stilidivita
            Get
                Return Me.stilidivitaField
            End Get
            Set(ByVal value As stilidivita)
                Me.stilidivitaField = value
            End Set
        End Property

        Public Property ricoveri() As ricoveri
            Get
                Return Me.ricoveriField
            End Get
            Set(ByVal value As ricoveri)
                Me.ricoveriField = value
            End Set
        End Property

        ''' <summary>
        ''' Same type that search_prescrizioniCompletedEventArgs.Result returns alone.
        ''' </summary>
        Public Property prescrizioni() As prescrizioni
            Get
                Return Me.prescrizioniField
            End Get
            Set(ByVal value As prescrizioni)
                Me.prescrizioniField = value
            End Set
        End Property

        ''' <summary>
        ''' Same type that search_farmaciCompletedEventArgs.Result returns alone.
        ''' </summary>
        Public Property farmaci() As farmaci
            Get
                Return Me.farmaciField
            End Get
            Set(ByVal value As farmaci)
                Me.farmaciField = value
            End Set
        End Property

        ''' <summary>
        ''' Same type that search_vaccinazioniCompletedEventArgs.Result returns alone.
        ''' </summary>
        Public Property vaccinazioni() As vaccinazioni
            Get
                Return Me.vaccinazioniField
            End Get
            Set(ByVal value As vaccinazioni)
                Me.vaccinazioniField = value
            End Set
        End Property

        ''' <summary>
        ''' Same type that search_certificatiCompletedEventArgs.Result returns alone.
        ''' </summary>
        Public Property certificati() As certificati
            Get
                Return Me.certificatiField
            End Get
            Set(ByVal value As certificati)
                Me.certificatiField = value
            End Set
        End Property

        ''' <summary>
        ''' Same type that search_monitoraggiCompletedEventArgs.Result returns alone.
        ''' </summary>
        Public Property monitoraggi() As monitoraggi
            Get
                Return Me.monitoraggiField
            End Get
            Set(ByVal value As monitoraggi)
                Me.monitoraggiField = value
            End Set
        End Property

        ''' <summary>
        ''' Same type that search_esitiCompletedEventArgs.Result returns alone.
        ''' </summary>
        Public Property esiti() As esiti
            Get
                Return Me.esitiField
            End Get
            Set(ByVal value As esiti)
                Me.esitiField = value
            End Set
        End Property

        ''' <summary>
        ''' Same type that search_patologieCompletedEventArgs.Result returns alone.
        ''' </summary>
        Public Property patologie() As patologie
            Get
                Return Me.patologieField
            End Get
            Set(ByVal value As patologie)
                Me.patologieField = value
            End Set
        End Property

        ''' <summary>
        ''' Same type that search_diariCompletedEventArgs.Result returns alone.
        ''' </summary>
        Public Property diari() As diari
            Get
                Return Me.diariField
            End Get
            Set(ByVal value As diari)
                Me.diariField = value
            End Set
        End Property

        Public Property anamnesifamiliari() As anamnesifamiliari
            Get
                Return Me.anamnesifamiliariField
            End Get
            Set(ByVal value As anamnesifamiliari)
                Me.anamnesifamiliariField = value
            End Set
        End Property

        ''' <summary>
        ''' The one section of cartella without a matching num_ property in numeroDatiPaziente, so
        ''' nothing in that class reports a value for it.
        ''' </summary>
        Public Property scadenziari() As scadenziari
            Get
                Return Me.scadenziariField
            End Get
            Set(ByVal value As scadenziari)
                Me.scadenziariField = value
            End Set
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="urn:FIMMGwsdl")>  _
    Partial Public Class cartelle

        ''' <summary>
        ''' Array of full cartella records, the shape searchCompletedEventArgs.Result returns. Index
        ''' 0 is the first record; a zero-length array or a Nothing field means there are none, and
        ''' indexing either one throws.
        ''' </summary>
        Private idcartelleField() As cartella

        Public Property idcartelle() As cartella()
            Get
                Return Me.idcartelleField
            End Get
            Set(ByVal value As cartella())
                Me.idcartelleField = value
            End Set
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="urn:FIMMGwsdl")>  _
    Partial Public Class numeroDatiPaziente

        ''' <summary>
        ''' Every property here is a String tagged positiveInteger, so values travel and are stored
        ''' as digit text, not as numbers. Parse before comparing or summing: as strings, "12" sorts
        ''' before "3", and "3" plus "12" concatenates to "312" rather than giving 15.
        ''' </summary>
        Private id_pazienteField As String

        ''' <summary>
        ''' The num_ properties take their names from the cartella sections, from periodiassistenza
        ''' through anamnesifamiliari, fifteen in all.
        ''' </summary>
        Private num_periodoassistenzaField As String

        Private num_contattiField As String

        Private num_esenzioniField As String

        Private num_allergieField As String

        Private num_stilidivitaField As String

        Private num_ricoveriField As String

        Private num_prescrizioniField As String

        Private num_farmaciField As String

        Private num_vaccinazioniField As String

        Private num_certificatiField As String

        Private num_monitoraggiField As String

        Private num_esitiField As String

        Private num_patologieField As String

        Private num_diariField As String

        Private num_anamnesifamiliariField As String

        ''' <summary>
        ''' Tagged positiveInteger here, unlike the untagged periodoassistenza.id_paziente; the type
        ''' is still String, so no conversion to a number happens in this class.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(DataType:="positiveInteger")>  _
        Public Property id_paziente() As String
            Get
                Return Me.id_pazienteField
            End Get
            Set(ByVal value As String)
                Me.id_pazienteField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(DataType:="positiveInteger")>  _
        Public Property num_periodoassistenza() As String
            Get
                Return Me.num_periodoassistenzaField
            End Get
            Set(ByVal value As String)
                Me.num_periodoassistenzaField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(DataType:="positiveInteger")>  _
        Public Property num_contatti() As String
            Get
                Return Me.num_contattiField
            End Get
            Set(ByVal value As String)
                Me.num_contattiField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(DataType:="positiveInteger")>  _
        Public Property num_esenzioni() As String
            Get
                Return Me.num_esenzioniField
            End Get
            Set(ByVal value As String)
                Me.num_esenzioniField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(DataType:="positiveInteger")>  _
        Public Property num_allergie() As String
            Get
                Return Me.num_allergieField
            End Get
            Set(ByVal value As String)
                Me.num_allergieField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(DataType:="positiveInteger")>  _
        Public Property num_stilidivita() As String
            Get
                Return Me.num_stilidivitaField
            End Get
            Set(ByVal value As String)
                Me.num_stilidivitaField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(DataType:="positiveInteger")>  _
        Public Property num_ricoveri() As String
            Get
                Return Me.num_ricoveriField
            End Get
            Set(ByVal value As String)
                Me.num_ricoveriField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(DataType:="positiveInteger")>  _
        Public Property num_prescrizioni() As String
            Get
                Return Me.num_prescrizioniField
            End Get
            Set(ByVal value As String)
                Me.num_prescrizioniField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(DataType:="positiveInteger")>  _
        Public Property num_farmaci() As String
            Get
                Return Me.num_farmaciField
            End Get
            Set(ByVal value As String)
                Me.num_farmaciField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(DataType:="positiveInteger")>  _
        Public Property num_vaccinazioni() As String
            Get
                Return Me.num_vaccinazioniField
            End Get
            Set(ByVal value As String)
                Me.num_vaccinazioniField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(DataType:="positiveInteger")>  _
        Public Property num_certificati() As String
            Get
                Return Me.num_certificatiField
            End Get
            Set(ByVal value As String)
                Me.num_certificatiField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(DataType:="positiveInteger")>  _
        Public Property num_monitoraggi() As String
            Get
                Return Me.num_monitoraggiField
            End Get
            Set(ByVal value As String)
                Me.num_monitoraggiField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(DataType:="positiveInteger")>  _
        Public Property num_esiti() As String
            Get
                Return Me.num_esitiField
            End Get
            Set(ByVal value As String)
                Me.num_esitiField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(DataType:="positiveInteger")>  _
        Public Property num_patologie() As String
            Get
                Return Me.num_patologieField
            End Get
            Set(ByVal value As String)
                Me.num_patologieField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(DataType:="positiveInteger")>  _
        Public Property num_diari() As String
            Get
                Return Me.num_diariField
            End Get
            Set(ByVal value As String)
                Me.num_diariField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(DataType:="positiveInteger")>  _
        Public Property num_anamnesifamiliari() As String
            Get
                Return Me.num_anamnesifamiliariField
            End Get
            Set(ByVal value As String)
                Me.num_anamnesifamiliariField = value
            End Set
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="urn:FIMMGwsdl")>  _
    Partial Public Class utentesel

        ''' <summary>
        ''' A small person entry of three untagged strings, held in arrays by utentisel; it carries
        ''' no id field, unlike utente.
        ''' </summary>
        Private cognomeField As String

        Private nomeField As String

        Private cfField As String

        Public Property cognome() As String
            Get
                Return Me.cognomeField
            End Get
            Set(ByVal value As String)
                Me.cognomeField = value
            End Set
        End Property

        Public Property nome() As String
            Get
                Return Me.nomeField
            End Get
            Set(ByVal value As String)
                Me.nomeField = value
            End Set
        End Property

        Public Property cf() As String
            Get
                Return Me.cfField
            End Get
            Set(ByVal value As String)
                Me.cfField = value
            End Set
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="urn:FIMMGwsdl")>  _
    Partial Public Class utentisel

        ''' <summary>
        ''' Wrapper over an array of utentesel, returned by both search_gruppo and search_medico
        ''' completion args and nested inside utente.
        ''' </summary>
        Private idutentiselField() As utentesel

        Public Property idutentisel() As utentesel()
            Get
                Return Me.idutentiselField
            End Get
            Set(ByVal value As utentesel())
                Me.idutentiselField = value
            End Set
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="urn:FIMMGwsdl")>  _
    Partial Public Class postazioneGM

        ''' <summary>
        ''' Both values are untagged strings, so id_postazione is not typed as a number here, unlike
        ''' utente.id_utente.
        ''' </summary>
        Private id_postazioneField As String

        Private nomepostazioneField As String

        Public Property id_postazione() As String
            Get
                Return Me.id_postazioneField
            End Get
            Set(ByVal value As String)
                Me.id_postazioneField = value
            End Set
        End Property

        Public Property nomepostazione() As String
            Get
                Return Me.nomepostazioneField
            End Get
            Set(ByVal value As String)
                Me.nomepostazioneField = value
            End Set
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="urn:FIMMGwsdl")>  _
    Partial Public Class postazioniGM

        ''' <summary>
        ''' Wrapper over an array of postazioneGM; utente nests one, so the entries reach callers
        ''' through utente.postazioniGM.
        ''' </summary>
        Private idpostazioniGMField() As postazioneGM

        Public Property idpostazioniGM() As postazioneGM()
            Get
                Return Me.idpostazioniGMField
            End Get
            Set(ByVal value As postazioneGM())
                Me.idpostazioniGMField = value
            End Set
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="urn:FIMMGwsdl")>  _
    Partial Public Class utente

        ''' <summary>
        ''' The object loginCompletedEventArgs.Result returns. It combines identity strings with two
        ''' nested wrappers, postazioniGM and utentisel, and two further strings, token and
        ''' keycartella; any nested wrapper may be Nothing.
        ''' </summary>
        Private id_utenteField As String

        Private userField As String

        Private cognomeField As String

        Private nomeField As String

        Private cfField As String

        Private professioneField As String

        Private postazioniGMField As postazioniGM

        Private utentiselField As utentisel

        ''' <summary>
        ''' Held as opaque text; no member of this class reads, parses or checks it.
        ''' </summary>
        Private tokenField As String

        Private keycartellaField As String

        ''' <summary>
        ''' Tagged positiveInteger but stored as String, the same arrangement used throughout
        ''' numeroDatiPaziente.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(DataType:="positiveInteger")>  _
        Public Property id_utente() As String
            Get
                Return Me.id_utenteField
            End Get
            Set(ByVal value As String)
                Me.id_utenteField = value
            End Set
        End Property

        Public Property user() As String
            Get
                Return Me.userField
            End Get
            Set(ByVal value As String)
                Me.userField = value
            End Set
        End Property

        Public Property cognome() As String
            Get
                Return Me.cognomeField
            End Get
            Set(ByVal value As String)
                Me.cognomeField = value
            End Set
        End Property

        Public Property nome() As String
            Get
                Return Me.nomeField
            End Get
            Set(ByVal value As String)
                Me.nomeField = value
            End Set
        End Property

        Public Property cf() As String
            Get
                Return Me.cfField
            End Get
            Set(ByVal value As String)
                Me.cfField = value
            End Set
        End Property

        Public Property professione() As String
            Get
                Return Me.professioneField
            End Get
            Set(ByVal value As String)
                Me.professioneField = value
            End Set
        End Property

        ''' <summary>
        ''' Nested wrapper; reach the entries through postazioniGM.idpostazioniGM, and check both
        ''' levels for Nothing first.
        ''' </summary>
        Public Property postazioniGM() As postazioniGM
            Get
                Return Me.postazioniGMField
            End Get
            Set(ByVal value As postazioniGM)
                Me.postazioniGMField = value
            End Set
        End Property

        Public Property utentisel() As utentisel
            Get
                Return Me.utentiselField
            End Get
            Set(ByVal value As utentisel)
                Me.utentiselField = value
            End Set
        End Property

        Public Property token() As String
            Get
                Return Me.tokenField
            End Get
            Set(ByVal value As String)
                Me.tokenField = value
            End Set
        End Property

        Public Property keycartella() As String
            Get
                Return Me.keycartellaField
            End Get
            Set(ByVal value As String)
                Me.keycartellaField = value
            End Set
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class expressfolderCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Holds the array given to the constructor, kept as the same reference; Result reads only
        ''' element 0.
        ''' </summary>
        Private results() As Object

        ''' <summary>
        ''' Friend, so only code in the same assembly can create this object. The exception, the
        ''' cancelled flag and the user state go to AsyncCompletedEventArgs, which exposes them as
        ''' Error, Cancelled and UserState.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' RaiseExceptionIfNecessary throws InvalidOperationException when Cancelled is True, and
        ''' TargetInvocationException with Error as its inner exception when Error is set, so a
        ''' failed call never reaches the cast. With results {"done"}, no error and no cancel,
        ''' Result returns "done".
        ''' </summary>
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' A Nothing element returns Nothing. Converting Object to String goes through
                ' Visual Basic conversion rules, so a boxed number such as 5 would come back as
                ' "5" rather than raising a cast error.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class loginCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As utente
            Get
                Me.RaiseExceptionIfNecessary
                ' Converting to a class type is a reference cast: Nothing passes through, and an
                ' element of another type throws InvalidCastException.
                Return CType(Me.results(0),utente)
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class loginGuardiaMedicaCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' Returns a String, while login returns a full utente, so callers of these two operations
        ''' receive different shapes.
        ''' </summary>
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class logoutCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' String result read from element 0 under the same error and cancel checks as the other
        ''' completion types.
        ''' </summary>
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class search_gruppoCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' Same result type as search_medicoCompletedEventArgs, so one handler can serve both
        ''' operations.
        ''' </summary>
        Public ReadOnly Property Result() As utentisel
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),utentisel)
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class search_num_pazienteCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' Gives back counts as positiveInteger strings; parse them before any arithmetic, as
        ''' numeroDatiPaziente explains.
        ''' </summary>
        Public ReadOnly Property Result() As numeroDatiPaziente
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),numeroDatiPaziente)
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class searchCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' The only completion type here that returns whole cartella records, wrapped in cartelle.
        ''' </summary>
        Public ReadOnly Property Result() As cartelle
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),cartelle)
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class search_pazientiCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' Result caches nothing: each read repeats the error and cancel check and the cast, so
        ''' reading it twice gives the same object reference, not a new copy.
        ''' </summary>
        Public ReadOnly Property Result() As pazienti
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),pazienti)
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class search_periodiassistenzaCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' Returns the same wrapper type as cartella.periodiassistenza, so one routine can read
        ''' periods from either source.
        ''' </summary>
        Public ReadOnly Property Result() As periodiassistenza
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),periodiassistenza)
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class search_contattiCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' Reading Result after a failed call throws; to handle failures without an exception,
        ''' check Error and Cancelled first.
        ''' </summary>
        Public ReadOnly Property Result() As contatti
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),contatti)
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class search_esenzioniCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' UserState, passed to the base constructor, lets a caller match this completion to the
        ''' request that started it when several calls run at once.
        ''' </summary>
        Public ReadOnly Property Result() As esenzioni
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),esenzioni)
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class search_stilidivitaCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' The private results array is never exposed directly; only its element 0 leaves through
        ''' Result.
        ''' </summary>
        Public ReadOnly Property Result() As stilidivita
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),stilidivita)
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class search_prescrizioniCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' A result whose element 0 holds some other class type throws InvalidCastException here
        ''' instead of returning Nothing.
        ''' </summary>
        Public ReadOnly Property Result() As prescrizioni
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),prescrizioni)
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class search_farmaciCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' Same pattern: the error and cancel check first, then a reference cast of element 0 to
        ''' farmaci.
        ''' </summary>
        Public ReadOnly Property Result() As farmaci
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),farmaci)
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class search_vaccinazioniCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' Returns the same type as cartella.vaccinazioni.
        ''' </summary>
        Public ReadOnly Property Result() As vaccinazioni
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),vaccinazioni)
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class search_certificatiCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' Returns the same type as cartella.certificati.
        ''' </summary>
        Public ReadOnly Property Result() As certificati
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),certificati)
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class search_monitoraggiCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' Returns the same type as cartella.monitoraggi.
        ''' </summary>
        Public ReadOnly Property Result() As monitoraggi
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),monitoraggi)
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class search_esitiCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' Returns the same type as cartella.esiti.
        ''' </summary>
        Public ReadOnly Property Result() As esiti
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),esiti)
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class search_patologieCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' Returns the same type as cartella.patologie.
        ''' </summary>
        Public ReadOnly Property Result() As patologie
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),patologie)
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class search_pazienti_smallCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' The cast target pazientiSmall is a separate type from the one search_pazienti returns,
        ''' so the two results are not interchangeable.
        ''' </summary>
        Public ReadOnly Property Result() As pazientiSmall
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),pazientiSmall)
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class search_medicoCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' Same utentisel result type as search_gruppo; entries come as utentesel items carrying
        ''' surname, name and cf only.
        ''' </summary>
        Public ReadOnly Property Result() As utentisel
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),utentisel)
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class search_status_pazienteCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' Element 0 is cast to statusPaziente under the same error and cancel rules as the other
        ''' completion types.
        ''' </summary>
        Public ReadOnly Property Result() As statusPaziente
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),statusPaziente)
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class search_diariCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' Returns the same type as cartella.diari; an error or cancellation throws before the
        ''' cast.
        ''' </summary>
        Public ReadOnly Property Result() As diari
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),diari)
            End Get
        End Property
    End Class

End Namespace
