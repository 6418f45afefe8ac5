' Defines the SOAP-encoded data shapes exchanged with a web service whose types live in the
' urn:FIMMGwsdl namespace: eight record classes and seven wrapper classes, each wrapper holding
' one array of a single record type. XmlSerializer reads and writes them through their public
' properties, and each property only stores or returns a private backing field with no validation,
' conversion or change tracking. Records can be related to one another only through matching
' string keys such as id_paziente and id_patologia, and nothing here checks that those keys agree.
' Properties marked as xsd:date travel without a time of day, and a few String properties are
' declared as xsd:integer on the wire.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace it.sellelor.cloudtest
    
    ''' <summary>
    ''' The widest record type, a flat set of 52 properties with no behaviour beyond field access.
    ''' SoapTypeAttribute places it in the urn:FIMMGwsdl namespace for SOAP encoding, Serializable
    ''' lets runtime serialization copy its private fields, DebuggerStepThrough makes the debugger
    ''' skip the trivial accessors, and DesignerCategory("code") makes the file open in the code
    ''' editor rather than a designer. XmlSerializer creates instances through the implicit
    ''' parameterless constructor when it reads a response, so adding a constructor that takes
    ''' arguments requires keeping a parameterless one as well.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="urn:FIMMGwsdl"),  _
     Serializable()>  _
    Public Class paziente
        
        ''' <summary>
        ''' Each private field backs exactly one public property with the same stem. XmlSerializer
        ''' ignores these fields and works only through the public properties, while runtime
        ''' serialization under Serializable copies the fields directly, so renaming a field changes
        ''' only that second format.
        ''' </summary>
        Private id_pazienteField As String
        
        ''' <summary>
        ''' String fields start as Nothing and stay Nothing until they are assigned. Nothing in this
        ''' class substitutes an empty string, so code reading cfpaziente or any other string
        ''' property here must handle Nothing.
        ''' </summary>
        Private cfpazienteField As String
        
        Private cfmedicoField As String
        
        Private cognomeField As String
        
        Private nomeField As String
        
        Private sessoField As sesso
        
        Private datanascitaField As String
        
        Private istatcomune_naField As String
        
        Private descricomune_naField As String
        
        Private nazionalita_naField As String
        
        Private tipologiaField As String
        
        Private codregassistitoField As String
        
        Private indirizzoField As String
        
        Private cap_reField As String
        
        Private comune_reField As String
        
        Private frazione_reField As String
        
        Private telefonoField As String
        
        Private ref_cognField As String
        
        Private ref_nomField As String
        
        Private ref_telField As String
        
        Private sigla_resField As String
        
        Private distretto_codField As String
        
        Private distretto_desField As String
        
        Private gruppo_sanField As String
        
        Private rhField As String
        
        Private sottogruppo_sanField As String
        
        Private emailField As String
        
        Private profess_istatField As String
        
        Private professioneField As String
        
        Private statocivileField As String
        
        Private titolo_studioField As String
        
        Private ssnField As String
        
        ''' <summary>
        ''' Date is a value type, so until it is set this field holds Date.MinValue (midnight of
        ''' year 1) and never Nothing. There is no companion flag to mark it absent, so an unset
        ''' datadecesso is still written out with that minimum value.
        ''' </summary>
        Private datadecessoField As Date
        
        Private decessoICD9Field As String
        
        Private codicistologico_decField As String
        
        Private desc_decessField As String
        
        Private noteField As String
        
        ''' <summary>
        ''' privacy, donatore and accanimento are stored as String even though their properties are
        ''' declared as xsd:integer on the wire. The class keeps the raw text and performs no
        ''' numeric conversion or range check on it.
        ''' </summary>
        Private privacyField As String
        
        Private donatoreField As String
        
        Private accanimentoField As String
        
        Private codreg_assField As String
        
        Private codasl_assField As String
        
        Private codcartextField As String
        
        Private keycartellaField As String
        
        Private versionecartellaField As String
        
        ''' <summary>
        ''' datains and dataup appear in every record class in this file, each paired with
        ''' id_usr_agg. This class only carries their values and never sets them itself, so any
        ''' timestamping happens in the code that fills the record.
        ''' </summary>
        Private datainsField As Date
        
        Private dataupField As Date
        
        Private id_usr_aggField As String
        
        Private nome_medicoField As String
        
        Private cognome_medicoField As String
        
        Private professione_medicoField As String
        
        Private cellulareField As String
        
        ''' <summary>
        ''' Like every property in this file, the getter returns the stored field and the setter
        ''' overwrites it with no validation, trimming or change notification, so Nothing or an
        ''' empty string is accepted and sent as given. The name id_paziente recurs in every record
        ''' class, and records can be matched to a paziente only by equal text in this property.
        ''' </summary>
        Public Property id_paziente() As String
            Get
                Return Me.id_pazienteField
            End Get
            Set
                Me.id_pazienteField = value
            End Set
        End Property
        
        ''' <summary>
        ''' cfpaziente and cfmedico are plain strings with no format or length check. Any validation
        ''' of their content happens outside this class, before assignment.
        ''' </summary>
        Public Property cfpaziente() As String
            Get
                Return Me.cfpazienteField
            End Get
            Set
                Me.cfpazienteField = value
            End Set
        End Property
        
        Public Property cfmedico() As String
            Get
                Return Me.cfmedicoField
            End Get
            Set
                Me.cfmedicoField = value
            End Set
        End Property
        
        Public Property cognome() As String
            Get
                Return Me.cognomeField
            End Get
            Set
                Me.cognomeField = value
            End Set
        End Property
        
        Public Property nome() As String
            Get
                Return Me.nomeField
            End Get
            Set
                Me.nomeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The property and its type share the name sesso. Its wire form is decided by how the
        ''' serializer maps that type, not by anything in this class, and because the field has no
        ''' initialiser it starts at that type's default value.
        ''' </summary>
        Public Property sesso() As sesso
            Get
                Return Me.sessoField
            End Get
            Set
                Me.sessoField = value
            End Set
        End Property
        
        ''' <summary>
        ''' datanascita is a String, so no xsd:date formatting applies to it: the caller must supply
        ''' text in whatever form the receiver expects, and incoming text is kept unparsed.
        ''' datadecesso further down is a real Date and behaves differently.
        ''' </summary>
        Public Property datanascita() As String
            Get
                Return Me.datanascitaField
            End Get
            Set
                Me.datanascitaField = value
            End Set
        End Property
        
        ''' <summary>
        ''' istatcomune_na, descricomune_na and nazionalita_na are independent strings. Setting one
        ''' does not fill or clear the others, so keeping a code and its description consistent is
        ''' up to the caller.
        ''' </summary>
        Public Property istatcomune_na() As String
            Get
                Return Me.istatcomune_naField
            End Get
            Set
                Me.istatcomune_naField = value
            End Set
        End Property
        
        Public Property descricomune_na() As String
            Get
                Return Me.descricomune_naField
            End Get
            Set
                Me.descricomune_naField = value
            End Set
        End Property
        
        Public Property nazionalita_na() As String
            Get
                Return Me.nazionalita_naField
            End Get
            Set
                Me.nazionalita_naField = value
            End Set
        End Property
        
        Public Property tipologia() As String
            Get
                Return Me.tipologiaField
            End Get
            Set
                Me.tipologiaField = value
            End Set
        End Property
        
        Public Property codregassistito() As String
            Get
                Return Me.codregassistitoField
            End Get
            Set
                Me.codregassistitoField = value
            End Set
        End Property
        
        Public Property indirizzo() As String
            Get
                Return Me.indirizzoField
            End Get
            Set
                Me.indirizzoField = value
            End Set
        End Property
        
        ''' <summary>
        ''' cap_re is a String, so a numeric-looking value such as 01234 keeps its leading zero
        ''' through a round trip. A numeric type would drop that zero.
        ''' </summary>
        Public Property cap_re() As String
            Get
                Return Me.cap_reField
            End Get
            Set
                Me.cap_reField = value
            End Set
        End Property
        
        Public Property comune_re() As String
            Get
                Return Me.comune_reField
            End Get
            Set
                Me.comune_reField = value
            End Set
        End Property
        
        Public Property frazione_re() As String
            Get
                Return Me.frazione_reField
            End Get
            Set
                Me.frazione_reField = value
            End Set
        End Property
        
        Public Property telefono() As String
            Get
                Return Me.telefonoField
            End Get
            Set
                Me.telefonoField = value
            End Set
        End Property
        
        ''' <summary>
        ''' ref_cogn, ref_nom and ref_tel are three free-text properties that the class neither
        ''' groups nor validates together. Any one of them can be set without the others.
        ''' </summary>
        Public Property ref_cogn() As String
            Get
                Return Me.ref_cognField
            End Get
            Set
                Me.ref_cognField = value
            End Set
        End Property
        
        Public Property ref_nom() As String
            Get
                Return Me.ref_nomField
            End Get
            Set
                Me.ref_nomField = value
            End Set
        End Property
        
        Public Property ref_tel() As String
            Get
                Return Me.ref_telField
            End Get
            Set
                Me.ref_telField = value
            End Set
        End Property
        
        Public Property sigla_res() As String
            Get
                Return Me.sigla_resField
            End Get
            Set
                Me.sigla_resField = value
            End Set
        End Property
        
        Public Property distretto_cod() As String
            Get
                Return Me.distretto_codField
            End Get
            Set
                Me.distretto_codField = value
            End Set
        End Property
        
        Public Property distretto_des() As String
            Get
                Return Me.distretto_desField
            End Get
            Set
                Me.distretto_desField = value
            End Set
        End Property
        
        ''' <summary>
        ''' gruppo_san, rh and sottogruppo_san are stored separately as text. Nothing here validates
        ''' their combinations, so any set of values is accepted, including all three left as
        ''' Nothing.
        ''' </summary>
        Public Property gruppo_san() As String
            Get
                Return Me.gruppo_sanField
            End Get
            Set
                Me.gruppo_sanField = value
            End Set
        End Property
        
        Public Property rh() As String
            Get
                Return Me.rhField
            End Get
            Set
                Me.rhField = value
            End Set
        End Property
        
        Public Property sottogruppo_san() As String
            Get
                Return Me.sottogruppo_sanField
            End Get
            Set
                Me.sottogruppo_sanField = value
            End Set
        End Property
        
        Public Property email() As String
            Get
                Return Me.emailField
            End Get
            Set
                Me.emailField = value
            End Set
        End Property
        
        Public Property profess_istat() As String
            Get
                Return Me.profess_istatField
            End Get
            Set
                Me.profess_istatField = value
            End Set
        End Property
        
        Public Property professione() As String
            Get
                Return Me.professioneField
            End Get
            Set
                Me.professioneField = value
            End Set
        End Property
        
        Public Property statocivile() As String
            Get
                Return Me.statocivileField
            End Get
            Set
                Me.statocivileField = value
            End Set
        End Property
        
        Public Property titolo_studio() As String
            Get
                Return Me.titolo_studioField
            End Get
            Set
                Me.titolo_studioField = value
            End Set
        End Property
        
        Public Property ssn() As String
            Get
                Return Me.ssnField
            End Get
            Set
                Me.ssnField = value
            End Set
        End Property
        
        ''' <summary>
        ''' DataType "date" makes the serializer write only the calendar-day part as xsd:date. A
        ''' value holding a day at 18:30 goes out as that day alone, and after reading it back the
        ''' property holds that day at midnight, so the time of day does not survive a round trip.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(DataType:="date")>  _
        Public Property datadecesso() As Date
            Get
                Return Me.datadecessoField
            End Get
            Set
                Me.datadecessoField = value
            End Set
        End Property
        
        ''' <summary>
        ''' decessoICD9, codicistologico_dec and desc_decess are free text beside the datadecesso
        ''' Date. The class does not require them to be set together, so one can be filled while
        ''' datadecesso still holds Date.MinValue.
        ''' </summary>
        Public Property decessoICD9() As String
            Get
                Return Me.decessoICD9Field
            End Get
            Set
                Me.decessoICD9Field = value
            End Set
        End Property
        
        Public Property codicistologico_dec() As String
            Get
                Return Me.codicistologico_decField
            End Get
            Set
                Me.codicistologico_decField = value
            End Set
        End Property
        
        Public Property desc_decess() As String
            Get
                Return Me.desc_decessField
            End Get
            Set
                Me.desc_decessField = value
            End Set
        End Property
        
        ''' <summary>
        ''' note is free text of any length. Nothing here limits its size or strips characters, and
        ''' the escaping of XML markup characters is done by the serializer when the message is
        ''' written.
        ''' </summary>
        Public Property note() As String
            Get
                Return Me.noteField
            End Get
            Set
                Me.noteField = value
            End Set
        End Property
        
        ''' <summary>
        ''' DataType "integer" declares the element as xsd:integer while the property stays a
        ''' String, so the text is neither parsed nor checked here. With Option Strict Off, an
        ''' assignment such as privacy = 1 compiles and stores "1", and a non-numeric string is also
        ''' accepted by the setter without complaint.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(DataType:="integer")>  _
        Public Property privacy() As String
            Get
                Return Me.privacyField
            End Get
            Set
                Me.privacyField = value
            End Set
        End Property
        
        ''' <summary>
        ''' donatore uses the same xsd:integer-over-String mapping as privacy. To match the declared
        ''' type, its text should stay an integer literal such as "0" or "-3", and this class does
        ''' not enforce that.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(DataType:="integer")>  _
        Public Property donatore() As String
            Get
                Return Me.donatoreField
            End Get
            Set
                Me.donatoreField = value
            End Set
        End Property
        
        ''' <summary>
        ''' accanimento is the third integer-typed string in this class. Changing any of these three
        ''' to a numeric .NET type means revisiting the DataType attribute too, because the
        ''' serializer checks that the declared XSD type fits the member type when it builds its
        ''' mapping.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(DataType:="integer")>  _
        Public Property accanimento() As String
            Get
                Return Me.accanimentoField
            End Get
            Set
                Me.accanimentoField = value
            End Set
        End Property
        
        ''' <summary>
        ''' codreg_ass, codasl_ass and codregassistito are separate strings. The class does not keep
        ''' any of them in step with the others.
        ''' </summary>
        Public Property codreg_ass() As String
            Get
                Return Me.codreg_assField
            End Get
            Set
                Me.codreg_assField = value
            End Set
        End Property
        
        Public Property codasl_ass() As String
            Get
                Return Me.codasl_assField
            End Get
            Set
                Me.codasl_assField = value
            End Set
        End Property
        
        Public Property codcartext() As String
            Get
                Return Me.codcartextField
            End Get
            Set
                Me.codcartextField = value
            End Set
        End Property
        
        ''' <summary>
        ''' keycartella and versionecartella are opaque strings here. Nothing increments, compares
        ''' or checks versionecartella, so any ordering between versions has to be handled wherever
        ''' records are compared.
        ''' </summary>
        Public Property keycartella() As String
            Get
                Return Me.keycartellaField
            End Get
            Set
                Me.keycartellaField = value
            End Set
        End Property
        
        Public Property versionecartella() As String
            Get
                Return Me.versionecartellaField
            End Get
            Set
                Me.versionecartellaField = value
            End Set
        End Property
        
        ''' <summary>
        ''' datains uses the same xsd:date mapping as datadecesso, so a time of day recorded in it
        ''' is lost when the record is sent. Two records inserted on the same day cannot be told
        ''' apart by this property alone.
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
        
        ''' <summary>
        ''' dataup is independent of datains. The setter does not check that it is not earlier, and
        ''' neither value is updated automatically when other properties change.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(DataType:="date")>  _
        Public Property dataup() As Date
            Get
                Return Me.dataupField
            End Get
            Set
                Me.dataupField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Like datains and dataup, id_usr_agg is set only by callers. This class does not fill it
        ''' from any current-user context.
        ''' </summary>
        Public Property id_usr_agg() As String
            Get
                Return Me.id_usr_aggField
            End Get
            Set
                Me.id_usr_aggField = value
            End Set
        End Property
        
        Public Property nome_medico() As String
            Get
                Return Me.nome_medicoField
            End Get
            Set
                Me.nome_medicoField = value
            End Set
        End Property
        
        Public Property cognome_medico() As String
            Get
                Return Me.cognome_medicoField
            End Get
            Set
                Me.cognome_medicoField = value
            End Set
        End Property
        
        Public Property professione_medico() As String
            Get
                Return Me.professione_medicoField
            End Get
            Set
                Me.professione_medicoField = value
            End Set
        End Property
        
        ''' <summary>
        ''' cellulare is the last property of paziente. Like telefono, it is unformatted text with
        ''' no normalisation of spaces or prefixes.
        ''' </summary>
        Public Property cellulare() As String
            Get
                Return Me.cellulareField
            End Get
            Set
                Me.cellulareField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Record with ten properties, four of them Date values (data_inizio, data_fine, datains and
    ''' dataup) that are all serialized as xsd:date. The wrapper type scadenziari carries these
    ''' records as an array.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="urn:FIMMGwsdl"),  _
     Serializable()>  _
    Public Class scadenziario
        
        Private id_pazienteField As String
        
        Private id_scadenziarioField As String
        
        Private data_inizioField As Date
        
        Private data_fineField As Date
        
        Private tipo_scadenziarioField As String
        
        Private codaicField As String
        
        Private noteField As String
        
        Private datainsField As Date
        
        Private dataupField As Date
        
        Private id_usr_aggField As String
        
        ''' <summary>
        ''' Unlike id_paziente in every other class here, this one is declared as xsd:integer. The
        ''' same key text is therefore typed as an integer in scadenziario and as a string
        ''' elsewhere, and a non-numeric key that paziente accepts is still accepted by this setter
        ''' but no longer fits the declared type.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(DataType:="integer")>  _
        Public Property id_paziente() As String
            Get
                Return Me.id_pazienteField
            End Get
            Set
                Me.id_pazienteField = value
            End Set
        End Property
        
        ''' <summary>
        ''' id_scadenziario has no DataType attribute, so it keeps plain string typing even though
        ''' its sibling id_paziente is integer-typed.
        ''' </summary>
        Public Property id_scadenziario() As String
            Get
                Return Me.id_scadenziarioField
            End Get
            Set
                Me.id_scadenziarioField = value
            End Set
        End Property
        
        ''' <summary>
        ''' data_inizio and data_fine are independent Date fields, and their relative order is
        ''' whatever the caller stores. Either one left unset holds Date.MinValue, and that value is
        ''' what gets sent.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(DataType:="date")>  _
        Public Property data_inizio() As Date
            Get
                Return Me.data_inizioField
            End Get
            Set
                Me.data_inizioField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(DataType:="date")>  _
        Public Property data_fine() As Date
            Get
                Return Me.data_fineField
            End Get
            Set
                Me.data_fineField = value
            End Set
        End Property
        
        Public Property tipo_scadenziario() As String
            Get
                Return Me.tipo_scadenziarioField
            End Get
            Set
                Me.tipo_scadenziarioField = value
            End Set
        End Property
        
        ''' <summary>
        ''' codaic is plain text with no format check. Because the type is String, numeric-looking
        ''' values keep any leading zeros.
        ''' </summary>
        Public Property codaic() As String
            Get
                Return Me.codaicField
            End Get
            Set
                Me.codaicField = value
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
    ''' Wrapper whose only content is an array of scadenziario. XmlSerializer writes it as a
    ''' SOAP-encoded array, so an array of length 3 produces three item entries, and reading it back
    ''' yields an array of length 3 in the same order.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="urn:FIMMGwsdl"),  _
     Serializable()>  _
    Public Class scadenziari
        
        ''' <summary>
        ''' The wrapper holds the array reference itself, and the getter hands out that same
        ''' reference rather than a copy. Changing an element through idscadenziari therefore
        ''' changes what this wrapper will serialize.
        ''' </summary>
        Private idscadenziariField() As scadenziario
        
        ''' <summary>
        ''' Nothing and a zero-length array are distinct values here. A new wrapper returns Nothing
        ''' rather than an empty array, so code that loops over idscadenziari must check for Nothing
        ''' first.
        ''' </summary>
        Public Property idscadenziari() As scadenziario()
            Get
                Return Me.idscadenziariField
            End Get
            Set
                Me.idscadenziariField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Record with eleven properties, three of them xsd:date (data_anamnesi, datains and dataup).
    ''' It shares the id_patologia key with patologia, diario and certificato, and matching on that
    ''' key is by equal text only.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="urn:FIMMGwsdl"),  _
     Serializable()>  _
    Public Class anamnesifamiliare
        
        Private id_anamnesifamiliareField As String
        
        Private id_pazienteField As String
        
        Private data_anamnesiField As Date
        
        Private grado_parentelaField As String
        
        ''' <summary>
        ''' id_patologia and cod_icd9 are independent strings. Setting one does not look up or fill
        ''' the other, so both must be assigned if both are wanted in the message.
        ''' </summary>
        Private id_patologiaField As String
        
        Private cod_icd9Field As String
        
        Private descr_probField As String
        
        Private noteField As String
        
        Private datainsField As Date
        
        Private dataupField As Date
        
        Private id_usr_aggField As String
        
        Public Property id_anamnesifamiliare() As String
            Get
                Return Me.id_anamnesifamiliareField
            End Get
            Set
                Me.id_anamnesifamiliareField = value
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
        ''' data_anamnesi is kept apart from datains, and both lose the time of day because of the
        ''' xsd:date mapping.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(DataType:="date")>  _
        Public Property data_anamnesi() As Date
            Get
                Return Me.data_anamnesiField
            End Get
            Set
                Me.data_anamnesiField = value
            End Set
        End Property
        
        Public Property grado_parentela() As String
            Get
                Return Me.grado_parentelaField
            End Get
            Set
                Me.grado_parentelaField = value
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
    ''' Wrapper holding an array of anamnesifamiliare, with the same shape and rules as scadenziari:
    ''' a single array property and no count field, with the length taken from the array itself.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="urn:FIMMGwsdl"),  _
     Serializable()>  _
    Public Class anamnesifamiliari
        
        ''' <summary>
        ''' The array reference is shared with callers. Replacing the whole array through the setter
        ''' changes what is serialized, while editing elements in place changes an array that other
        ''' code may also hold.
        ''' </summary>
        Private idanamnesifamiliariField() As anamnesifamiliare
        
        Public Property idanamnesifamiliari() As anamnesifamiliare()
            Get
                Return Me.idanamnesifamiliariField
            End Get
            Set
                Me.idanamnesifamiliariField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Record with ten properties and, unlike most record classes here, no note field; its free
    ''' text lives in descrizione. Its dates are data_rilev, datains and dataup, all serialized as
    ''' xsd:date.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="urn:FIMMGwsdl"),  _
     Serializable()>  _
    Public Class diario
        
        Private id_diarioField As String
        
        Private id_pazienteField As String
        
        Private tipoField As String
        
        Private descrizioneField As String
        
        Private data_rilevField As Date
        
        Private id_patologiaField As String
        
        Private codicd9problField As String
        
        Private datainsField As Date
        
        Private dataupField As Date
        
        Private id_usr_aggField As String
        
        Public Property id_diario() As String
            Get
                Return Me.id_diarioField
            End Get
            Set
                Me.id_diarioField = value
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
        ''' tipo is unrestricted text. The class does not limit it to a set of values, so any
        ''' string, including Nothing, is sent.
        ''' </summary>
        Public Property tipo() As String
            Get
                Return Me.tipoField
            End Get
            Set
                Me.tipoField = value
            End Set
        End Property
        
        Public Property descrizione() As String
            Get
                Return Me.descrizioneField
            End Get
            Set
                Me.descrizioneField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(DataType:="date")>  _
        Public Property data_rilev() As Date
            Get
                Return Me.data_rilevField
            End Get
            Set
                Me.data_rilevField = value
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
        
        ''' <summary>
        ''' codicd9probl is spelled the same way as in certificato but differs from cod_icd9 in
        ''' anamnesifamiliare and icd9_problema in patologia. Property names become element names on
        ''' the wire, so each of these spellings must stay exactly as it is.
        ''' </summary>
        Public Property codicd9probl() As String
            Get
                Return Me.codicd9problField
            End Get
            Set
                Me.codicd9problField = value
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
    ''' Wrapper holding an array of diario. Like the other wrappers it has no paging or count, so
    ''' the whole list is carried in one object.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="urn:FIMMGwsdl"),  _
     Serializable()>  _
    Public Class diari
        
        ''' <summary>
        ''' iddiari returns the stored array reference unchanged. A caller that needs to change the
        ''' list without affecting this wrapper's content should copy the array first.
        ''' </summary>
        Private iddiariField() As diario
        
        Public Property iddiari() As diario()
            Get
                Return Me.iddiariField
            End Get
            Set
                Me.iddiariField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Record with eleven properties. Its data_apertura and data_chiusura Dates are both xsd:date,
    ''' and an item with no closing date cannot be represented as empty, because an unset Date still
    ''' holds Date.MinValue.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="urn:FIMMGwsdl"),  _
     Serializable()>  _
    Public Class patologia
        
        Private id_pazienteField As String
        
        Private id_patologiaField As String
        
        Private icd9_problemaField As String
        
        Private descr_problemaField As String
        
        Private data_aperturaField As Date
        
        Private data_chiusuraField As Date
        
        Private risoluzioneField As String
        
        Private noteField As String
        
        Private datainsField As Date
        
        Private dataupField As Date
        
        Private id_usr_aggField As String
        
        Public Property id_paziente() As String
            Get
                Return Me.id_pazienteField
            End Get
            Set
                Me.id_pazienteField = value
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
        
        Public Property icd9_problema() As String
            Get
                Return Me.icd9_problemaField
            End Get
            Set
                Me.icd9_problemaField = value
            End Set
        End Property
        
        Public Property descr_problema() As String
            Get
                Return Me.descr_problemaField
            End Get
            Set
                Me.descr_problemaField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(DataType:="date")>  _
        Public Property data_apertura() As Date
            Get
                Return Me.data_aperturaField
            End Get
            Set
                Me.data_aperturaField = value
            End Set
        End Property
        
        ''' <summary>
        ''' data_chiusura is a non-nullable Date, so "not yet set" cannot be expressed as Nothing.
        ''' An unset value is Date.MinValue and is sent as that date, and the reader must interpret
        ''' it.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(DataType:="date")>  _
        Public Property data_chiusura() As Date
            Get
                Return Me.data_chiusuraField
            End Get
            Set
                Me.data_chiusuraField = value
            End Set
        End Property
        
        ''' <summary>
        ''' risoluzione is free text alongside data_chiusura. The class does not require one of them
        ''' when the other is set.
        ''' </summary>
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
    ''' Wrapper for an array of patologia, following the same single-array pattern as the other
    ''' wrappers. idpatologie is its only member.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="urn:FIMMGwsdl"),  _
     Serializable()>  _
    Public Class patologie
        
        Private idpatologieField() As patologia
        
        Public Property idpatologie() As patologia()
            Get
                Return Me.idpatologieField
            End Get
            Set
                Me.idpatologieField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Record with twelve properties. It carries id_prescrizione, a key that no other class here
    ''' exposes, and its value valoreesito is text kept alongside a separate umesito string.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="urn:FIMMGwsdl"),  _
     Serializable()>  _
    Public Class esito
        
        Private id_esitoField As String
        
        Private id_pazienteField As String
        
        Private id_prescrizioneField As String
        
        Private codiceesitoField As String
        
        Private descrizioneesitoField As String
        
        Private dataesitoField As Date
        
        Private valoreesitoField As String
        
        Private umesitoField As String
        
        Private noteField As String
        
        Private datainsField As Date
        
        Private dataupField As Date
        
        Private id_usr_aggField As String
        
        Public Property id_esito() As String
            Get
                Return Me.id_esitoField
            End Get
            Set
                Me.id_esitoField = value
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
        
        Public Property id_prescrizione() As String
            Get
                Return Me.id_prescrizioneField
            End Get
            Set
                Me.id_prescrizioneField = value
            End Set
        End Property
        
        Public Property codiceesito() As String
            Get
                Return Me.codiceesitoField
            End Get
            Set
                Me.codiceesitoField = value
            End Set
        End Property
        
        Public Property descrizioneesito() As String
            Get
                Return Me.descrizioneesitoField
            End Get
            Set
                Me.descrizioneesitoField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(DataType:="date")>  _
        Public Property dataesito() As Date
            Get
                Return Me.dataesitoField
            End Get
            Set
                Me.dataesitoField = value
            End Set
        End Property
        
        ''' <summary>
        ''' valoreesito is a String, so a decimal such as 12.5 is stored exactly as typed. No
        ''' culture-specific parsing happens here, which keeps a comma or a point as entered but
        ''' also means this class cannot compare values numerically.
        ''' </summary>
        Public Property valoreesito() As String
            Get
                Return Me.valoreesitoField
            End Get
            Set
                Me.valoreesitoField = value
            End Set
        End Property
        
        ''' <summary>
        ''' umesito is stored apart from valoreesito, and the two are not checked together. A value
        ''' without a unit, or a unit without a value, is accepted.
        ''' </summary>
        Public Property umesito() As String
            Get
                Return Me.umesitoField
            End Get
            Set
                Me.umesitoField = value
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
    ''' Wrapper holding an array of esito. Its getter and setter pass the same array reference in
    ''' and out, exactly as in the other wrappers.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="urn:FIMMGwsdl"),  _
     Serializable()>  _
    Public Class esiti
        
        Private idesitiField() As esito
        
        Public Property idesiti() As esito()
            Get
                Return Me.idesitiField
            End Get
            Set
                Me.idesitiField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Record with fifteen properties, most of them measurement values held as String. datamon,
    ''' datains and dataup are its only Date properties, and all three use xsd:date.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="urn:FIMMGwsdl"),  _
     Serializable()>  _
    Public Class monitoraggio
        
        Private id_monitoraggioField As String
        
        Private id_pazienteField As String
        
        Private datamonField As Date
        
        ''' <summary>
        ''' peso, altezza and circonferenza are text, not numbers, so "72.5" and "72,5" are both
        ''' accepted and kept distinct. Any arithmetic requires the caller to parse them with a
        ''' chosen culture.
        ''' </summary>
        Private pesoField As String
        
        Private altezzaField As String
        
        Private circonferenzaField As String
        
        Private sistolicaField As String
        
        Private diastolicaField As String
        
        Private misurazioneField As String
        
        Private frequenzaField As String
        
        Private ritmoField As String
        
        Private noteField As String
        
        Private datainsField As Date
        
        Private dataupField As Date
        
        Private id_usr_aggField As String
        
        Public Property id_monitoraggio() As String
            Get
                Return Me.id_monitoraggioField
            End Get
            Set
                Me.id_monitoraggioField = value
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
        ''' datamon keeps only the day of the reading. Because of the xsd:date mapping, two readings
        ''' taken at different times on the same day cannot be told apart by this property.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(DataType:="date")>  _
        Public Property datamon() As Date
            Get
                Return Me.datamonField
            End Get
            Set
                Me.datamonField = value
            End Set
        End Property
        
        Public Property peso() As String
            Get
                Return Me.pesoField
            End Get
            Set
                Me.pesoField = value
            End Set
        End Property
        
        Public Property altezza() As String
            Get
                Return Me.altezzaField
            End Get
            Set
                Me.altezzaField = value
            End Set
        End Property
        
        Public Property circonferenza() As String
            Get
                Return Me.circonferenzaField
            End Get
            Set
                Me.circonferenzaField = value
            End Set
        End Property
        
        ''' <summary>
        ''' sistolica and diastolica are separate strings. The class does not check that one exceeds
        ''' the other or that either is numeric, so a reading of 120 over 80 is stored as the two
        ''' texts "120" and "80".
        ''' </summary>
        Public Property sistolica() As String
            Get
                Return Me.sistolicaField
            End Get
            Set
                Me.sistolicaField = value
            End Set
        End Property
        
        Public Property diastolica() As String
            Get
                Return Me.diastolicaField
            End Get
            Set
                Me.diastolicaField = value
            End Set
        End Property
        
        ''' <summary>
        ''' misurazione, frequenza and ritmo are also free text, with no unit check and no check
        ''' against allowed values.
        ''' </summary>
        Public Property misurazione() As String
            Get
                Return Me.misurazioneField
            End Get
            Set
                Me.misurazioneField = value
            End Set
        End Property
        
        Public Property frequenza() As String
            Get
                Return Me.frequenzaField
            End Get
            Set
                Me.frequenzaField = value
            End Set
        End Property
        
        Public Property ritmo() As String
            Get
                Return Me.ritmoField
            End Get
            Set
                Me.ritmoField = value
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
    ''' Wrapper holding an array of monitoraggio. A wrapper created without assignment exposes
    ''' Nothing, not an empty array, so code iterating idmonitoraggi needs a guard.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="urn:FIMMGwsdl"),  _
     Serializable()>  _
    Public Class monitoraggi
        
        Private idmonitoraggiField() As monitoraggio
        
        Public Property idmonitoraggi() As monitoraggio()
            Get
                Return Me.idmonitoraggiField
            End Get
            Set
                Me.idmonitoraggiField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Record with fourteen properties and five xsd:date values: datacert, datainizio, datafine,
    ''' datains and dataup. It holds id_tipo and tipocert as separate strings and, like diario,
    ''' carries codicd9probl and id_patologia.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="urn:FIMMGwsdl"),  _
     Serializable()>  _
    Public Class certificato
        
        Private id_certificatoField As String
        
        Private id_pazienteField As String
        
        Private id_tipoField As String
        
        Private datacertField As Date
        
        Private datainizioField As Date
        
        Private datafineField As Date
        
        Private tipocertField As String
        
        Private id_patologiaField As String
        
        Private codicd9problField As String
        
        Private descrizioneField As String
        
        Private testoField As String
        
        Private datainsField As Date
        
        Private dataupField As Date
        
        Private id_usr_aggField As String
        
        Public Property id_certificato() As String
            Get
                Return Me.id_certificatoField
            End Get
            Set
                Me.id_certificatoField = value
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
        ''' id_tipo and tipocert are independent, and setting one does not derive the other. A
        ''' message carries whatever pair the caller assigned, even if the two do not match.
        ''' </summary>
        Public Property id_tipo() As String
            Get
                Return Me.id_tipoField
            End Get
            Set
                Me.id_tipoField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(DataType:="date")>  _
        Public Property datacert() As Date
            Get
                Return Me.datacertField
            End Get
            Set
                Me.datacertField = value
            End Set
        End Property
        
        ''' <summary>
        ''' datainizio and datafine form a period only by convention, and the setters accept any
        ''' pair. The length of the period, for example 5 days when datafine is five days after
        ''' datainizio, must be computed by the caller from the two Date values.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(DataType:="date")>  _
        Public Property datainizio() As Date
            Get
                Return Me.datainizioField
            End Get
            Set
                Me.datainizioField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(DataType:="date")>  _
        Public Property datafine() As Date
            Get
                Return Me.datafineField
            End Get
            Set
                Me.datafineField = value
            End Set
        End Property
        
        Public Property tipocert() As String
            Get
                Return Me.tipocertField
            End Get
            Set
                Me.tipocertField = value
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
        
        Public Property codicd9probl() As String
            Get
                Return Me.codicd9problField
            End Get
            Set
                Me.codicd9problField = value
            End Set
        End Property
        
        Public Property descrizione() As String
            Get
                Return Me.descrizioneField
            End Get
            Set
                Me.descrizioneField = value
            End Set
        End Property
        
        ''' <summary>
        ''' testo, like descrizione, is text of any length. The whole body is held in memory and
        ''' serialized in full, with no truncation here.
        ''' </summary>
        Public Property testo() As String
            Get
                Return Me.testoField
            End Get
            Set
                Me.testoField = value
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
    ''' Last wrapper, holding an array of certificato. It is a single settable array property with
    ''' no constructor logic, so a new certificati has idcertificati set to Nothing until it is
    ''' assigned.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="urn:FIMMGwsdl"),  _
     Serializable()>  _
    Public Class certificati
        
        ''' <summary>
        ''' The array reference is shared, as in the other wrappers. Assigning a new array through
        ''' the setter replaces the list that will be serialized, while the previous array stays
        ''' with any code still holding it.
        ''' </summary>
        Private idcertificatiField() As certificato
        
        Public Property idcertificati() As certificato()
            Get
                Return Me.idcertificatiField
            End Get
            Set
                Me.idcertificatiField = value
            End Set
        End Property
    End Class
    
End Namespace
