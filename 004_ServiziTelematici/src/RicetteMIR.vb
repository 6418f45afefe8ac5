' Batch of paper prescriptions sent by InvioTelematico (Form1.InvioTelematico.vb) as backup\invio.xml inside the uploaded zip:
' a header (Testata) and either cancelled prescriptions (RicettaC) or issued ones (RicettaI), in XmlSerializer form.

''' <summary>
''' Root of the batch: the header and the prescriptions, each written as a RicettaC or RicettaI element.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.7.3062.0"),  _
 System.SerializableAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute(IsNullable:=false),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true)>  _
Partial Public Class RicetteMIR
    
    ''' <summary>
    ''' Holds the header; while it is Nothing, XmlSerializer writes no Testata element, because
    ''' XmlElement leaves IsNullable False.
    ''' </summary>
    Private TestataField As Testata
    
    ''' <summary>
    ''' Each entry must be a RicettaC or a RicettaI; an object of any other type makes serialization
    ''' throw InvalidOperationException, as only those two types are declared on Items.
    ''' </summary>
    Private ItemsField() As Object
    
    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property Testata() As Testata
        Get
            Return Me.TestataField
        End Get
        Set
            Me.TestataField = value
        End Set
    End Property
    
    ''' <summary>
    ''' The runtime type of each entry picks its element name, so an array holding a RicettaC and
    ''' then a RicettaI is written as a RicettaC element followed by a RicettaI element, in array
    ''' order; on reading, the element name picks the class to build. A Nothing array writes no
    ''' items.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("RicettaC", GetType(RicettaC)),  _
     System.Xml.Serialization.XmlElementAttribute("RicettaI", GetType(RicettaI))>  _
    Public Property Items() As Object()
        Get
            Return Me.ItemsField
        End Get
        Set
            ' The array is kept by reference, not copied, so entries changed in the caller's array
            ' after this set still show up when the batch is serialized.
            Me.ItemsField = value
        End Set
    End Property
    
End Class

''' <summary>
''' Header of the batch: kind of sending and the PIN (encrypted, Base64).
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.7.3062.0"),  _
 System.SerializableAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true)>  _
Partial Public Class Testata
    
    ''' <summary>
    ''' The enum field starts at 0, which is RPS, the only member, so a header whose TipoInvio is
    ''' never set still writes RPS.
    ''' </summary>
    Private TipoInvioField As TipoInvioType
    
    ''' <summary>
    ''' Stored exactly as given; no encryption or Base64 step happens in this class, so any encoding
    ''' is done before the value is set.
    ''' </summary>
    Private PinCodeField As String
    
    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property TipoInvio() As TipoInvioType
        Get
            Return Me.TipoInvioField
        End Get
        Set
            Me.TipoInvioField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property PinCode() As String
        Get
            Return Me.PinCodeField
        End Get
        Set
            Me.PinCodeField = value
        End Set
    End Property
    
End Class

''' <summary>
''' A cancelled prescription: sender, the two barcodes and the protocol of its earlier accepted sending.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.7.3062.0"),  _
 System.SerializableAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true)>  _
Partial Public Class RicettaC
    
    ''' <summary>
    ''' Every field of a cancelled prescription is a string written verbatim as element text; no
    ''' length or format check happens in this class.
    ''' </summary>
    Private Ricetta2Field As String
    
    Private Bar1Field As String
    
    Private Bar2Field As String
    
    Private ProtocolloSACField As String
    
    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property Ricetta2() As String
        Get
            Return Me.Ricetta2Field
        End Get
        Set
            Me.Ricetta2Field = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property Bar1() As String
        Get
            Return Me.Bar1Field
        End Get
        Set
            Me.Bar1Field = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property Bar2() As String
        Get
            Return Me.Bar2Field
        End Get
        Set
            Me.Bar2Field = value
        End Set
    End Property
    
    ''' <summary>
    ''' While it is Nothing, the ProtocolloSAC element is left out of the XML rather than written
    ''' empty.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property ProtocolloSAC() As String
        Get
            Return Me.ProtocolloSACField
        End Get
        Set
            Me.ProtocolloSACField = value
        End Set
    End Property
    
End Class

''' <summary>
''' An issued prescription: sender, barcodes, kind (drugs/services), pieces, patient (encrypted tax code), its lines,
''' exemption kind, patient's ASL, date, visit kind and patient's province.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.7.3062.0"),  _
 System.SerializableAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true)>  _
Partial Public Class RicettaI
    
    Private Ricetta2Field As String
    
    Private Bar1Field As String
    
    Private Bar2Field As String
    
    ''' <summary>
    ''' Starts at F, the member with value 0, so an unset kind is written as F rather than omitted.
    ''' </summary>
    Private TipoPrescrizioneField As TipoPrescrizioneType
    
    ''' <summary>
    ''' Kept as text, so the count is written exactly as set, with no numeric formatting or range
    ''' check.
    ''' </summary>
    Private TotPezziField As String
    
    Private CodiceAssField As String
    
    ''' <summary>
    ''' Lines of the prescription; a Nothing array writes no line elements.
    ''' </summary>
    Private PrescrizioneField() As Prescrizione
    
    ''' <summary>
    ''' Starts at Item, value 0, which is written as an empty TipoRic element because of its XmlEnum
    ''' mapping.
    ''' </summary>
    Private TipoRicField As TipoRicType
    
    Private AslAssistitoField As String
    
    ''' <summary>
    ''' Date is a value type, so an unset date holds the minimum Date value and is still written,
    ''' never omitted.
    ''' </summary>
    Private DataCompilazioneField As Date
    
    ''' <summary>
    ''' Starts at A, the only member, so the visit kind is always written as A.
    ''' </summary>
    Private TipoVisitaField As TipoVisitaType
    
    Private ProvAssistitoField As String
    
    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property Ricetta2() As String
        Get
            Return Me.Ricetta2Field
        End Get
        Set
            Me.Ricetta2Field = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property Bar1() As String
        Get
            Return Me.Bar1Field
        End Get
        Set
            Me.Bar1Field = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property Bar2() As String
        Get
            Return Me.Bar2Field
        End Get
        Set
            Me.Bar2Field = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property TipoPrescrizione() As TipoPrescrizioneType
        Get
            Return Me.TipoPrescrizioneField
        End Get
        Set
            Me.TipoPrescrizioneField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property TotPezzi() As String
        Get
            Return Me.TotPezziField
        End Get
        Set
            Me.TotPezziField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property CodiceAss() As String
        Get
            Return Me.CodiceAssField
        End Get
        Set
            Me.CodiceAssField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Flattens the array: each line becomes its own Prescrizione element directly inside RicettaI,
    ''' with no wrapper element around the list; two lines give two sibling Prescrizione elements.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Prescrizione")>  _
    Public Property Prescrizione() As Prescrizione()
        Get
            Return Me.PrescrizioneField
        End Get
        Set
            Me.PrescrizioneField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property TipoRic() As TipoRicType
        Get
            Return Me.TipoRicField
        End Get
        Set
            Me.TipoRicField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property AslAssistito() As String
        Get
            Return Me.AslAssistitoField
        End Get
        Set
            Me.AslAssistitoField = value
        End Set
    End Property
    
    ''' <summary>
    ''' DataType date writes only the date part in year-month-day form; any time of day in the value
    ''' is dropped on output and reads back as midnight.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
    Public Property DataCompilazione() As Date
        Get
            Return Me.DataCompilazioneField
        End Get
        Set
            Me.DataCompilazioneField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property TipoVisita() As TipoVisitaType
        Get
            Return Me.TipoVisitaField
        End Get
        Set
            Me.TipoVisitaField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property ProvAssistito() As String
        Get
            Return Me.ProvAssistitoField
        End Get
        Set
            Me.ProvAssistitoField = value
        End Set
    End Property
    
End Class

''' <summary>
''' One line of a prescription: product/service code, prescription reason code, description, AIFA note, quantity.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.7.3062.0"),  _
 System.SerializableAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true)>  _
Partial Public Class Prescrizione
    
    Private CodProdPrestField As String
    
    ''' <summary>
    ''' Backing field of Prescrizione1, which the XML names Prescrizione.
    ''' </summary>
    Private Prescrizione1Field As String
    
    Private DescrProdPrestField As String
    
    Private NotaProdField As String
    
    ''' <summary>
    ''' Quantity kept as text, written verbatim with no numeric check.
    ''' </summary>
    Private QuantitaField As String
    
    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property CodProdPrest() As String
        Get
            Return Me.CodProdPrestField
        End Get
        Set
            Me.CodProdPrestField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Renames the element to Prescrizione, so each line element contains a child of the same name;
    ''' the serializer tells them apart by nesting level.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Prescrizione")>  _
    Public Property Prescrizione1() As String
        Get
            Return Me.Prescrizione1Field
        End Get
        Set
            Me.Prescrizione1Field = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property DescrProdPrest() As String
        Get
            Return Me.DescrProdPrestField
        End Get
        Set
            Me.DescrProdPrestField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property NotaProd() As String
        Get
            Return Me.NotaProdField
        End Get
        Set
            Me.NotaProdField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property Quantita() As String
        Get
            Return Me.QuantitaField
        End Get
        Set
            Me.QuantitaField = value
        End Set
    End Property
    
End Class

''' <summary>
''' Kind of sending (RPS = prescriptions).
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.7.3062.0"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true)>  _
Public Enum TipoInvioType
    
    RPS
    
End Enum

''' <summary>
''' F = drugs, P = services.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.7.3062.0"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true)>  _
Public Enum TipoPrescrizioneType
    
    ''' <summary>
    ''' F has value 0 and P value 1; the XML carries the names, so reordering the members would
    ''' change the default but not the written text.
    ''' </summary>
    F
    
    P
    
End Enum

''' <summary>
''' Kind of patient of the prescription; Item is the blank (resident) value.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.7.3062.0"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true)>  _
Public Enum TipoRicType
    
    ''' <summary>
    ''' Maps Item to the empty string both ways: Item writes an empty element, and an empty TipoRic
    ''' element reads back as Item.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("")>  _
    Item
    
    ''' <summary>
    ''' Every other member is written by its own name, EE as EE; text that matches no member makes
    ''' deserialization fail.
    ''' </summary>
    EE
    
    UE
    
    NA
    
    ND
    
    NE
    
    NX
    
    ST
    
End Enum

''' <summary>
''' Kind of visit (A = outpatient).
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.7.3062.0"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true)>  _
Public Enum TipoVisitaType
    
    A
    
End Enum
