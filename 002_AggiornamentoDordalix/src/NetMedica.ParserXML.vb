' Folds accented Latin letters to plain ASCII and drops quote characters from text, defines two
' XML-serializable data classes, and downloads the body of a URL as a string. ParserXML takes an
' untyped argument, which Option Strict Off permits; the value is treated as text by each Replace
' call, and the function returns the result. Both data classes carry XmlSerializer attributes that
' fix each element's name and order, and they raise PropertyChanged from every property setter.
' ScaricaURL keeps a single URL: it must be set, through SetURL or the public field, before
' Scarica is called, and Scarica reads the whole response and decodes it as UTF-8.
Option Strict Off
Option Explicit On 
Imports System.IO
Imports ICSharpCode.SharpZipLib.Core
Imports ICSharpCode.SharpZipLib.Zip

Partial Module NetMedica
    ''' <summary>
    ''' Each Replace is a separate, case-sensitive pass over the whole string, so every character in
    ''' the list is changed wherever it appears, and any character not in the list passes through
    ''' unchanged. For example, "Perché Ùmberto" becomes "Perche Umberto".
    ''' </summary>
    Function ParserXML(Valore)
        Valore = Replace(Valore, "À", "A")
        Valore = Replace(Valore, "Á", "A")
        Valore = Replace(Valore, "Â", "A")
        Valore = Replace(Valore, "Ã", "A")
        Valore = Replace(Valore, "Ä", "A")
        Valore = Replace(Valore, "Å", "A")
        ' The ligature maps to one letter, so the result can be shorter than the input.
        Valore = Replace(Valore, "Æ", "A")
        Valore = Replace(Valore, "Ç", "C")
        Valore = Replace(Valore, "È", "E")
        Valore = Replace(Valore, "É", "E")
        Valore = Replace(Valore, "Ê", "E")
        Valore = Replace(Valore, "Ë", "E")
        Valore = Replace(Valore, "Ì", "I")
        Valore = Replace(Valore, "Í", "I")
        Valore = Replace(Valore, "Î", "I")
        Valore = Replace(Valore, "Ï", "I")
        Valore = Replace(Valore, "Ð", "D")
        Valore = Replace(Valore, "Ñ", "N")
        Valore = Replace(Valore, "Ò", "O")
        Valore = Replace(Valore, "Ó", "O")
        Valore = Replace(Valore, "Ô", "O")
        Valore = Replace(Valore, "Õ", "O")
        Valore = Replace(Valore, "Ö", "O")
        Valore = Replace(Valore, "Ù", "U")
        Valore = Replace(Valore, "Ú", "U")
        Valore = Replace(Valore, "Û", "U")
        Valore = Replace(Valore, "Ü", "U")
        ' The lowercase list is not a mirror of the uppercase list above, so which letters get
        ' folded depends on their case.
        Valore = Replace(Valore, "à", "a")
        Valore = Replace(Valore, "á", "a")
        Valore = Replace(Valore, "â", "a")
        Valore = Replace(Valore, "ã", "a")
        Valore = Replace(Valore, "ä", "a")
        Valore = Replace(Valore, "å", "a")
        Valore = Replace(Valore, "è", "e")
        Valore = Replace(Valore, "é", "e")
        Valore = Replace(Valore, "ê", "e")
        Valore = Replace(Valore, "ë", "e")
        Valore = Replace(Valore, "ì", "i")
        Valore = Replace(Valore, "í", "i")
        Valore = Replace(Valore, "î", "i")
        Valore = Replace(Valore, "ï", "i")
        Valore = Replace(Valore, "ò", "o")
        Valore = Replace(Valore, "ó", "o")
        Valore = Replace(Valore, "ô", "o")
        Valore = Replace(Valore, "õ", "o")
        Valore = Replace(Valore, "ö", "o")
        Valore = Replace(Valore, "ù", "u")
        Valore = Replace(Valore, "ú", "u")
        Valore = Replace(Valore, "û", "u")
        Valore = Replace(Valore, "ü", "u")
        Valore = Replace(Valore, "ý", "y")
        Valore = Replace(Valore, "ÿ", "y")
        ' Only pairs of apostrophes are removed, scanning from left to right without overlap.
        ' "l''ora" becomes "lora", "l'ora" stays the same, and three apostrophes in a row leave
        ' one behind.
        Valore = Replace(Valore, "''", "")
        ' Every double quote is removed, so the result can be placed inside a double-quoted
        ' attribute or literal without escaping.
        Valore = Replace(Valore, """", "")
        Return Valore
    End Function
End Module
Namespace PatientData
''' <summary>
''' Holds one date for each listed complication, plus a citizenId string, as XmlSerializer elements
''' with unqualified child names in the namespace that XmlType declares. Date is a value type and
''' can never be Nothing, so each date has a companion Specified flag. The serializer writes the
''' date element only when that flag is True, and sets the flag to True when the element is read.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://air.di.bralalio.it/")>  _
Public Class patientComplications
    Implements System.ComponentModel.INotifyPropertyChanged
    
    ''' <summary>
    ''' Each date field starts at Date.MinValue and its flag starts at False, so a new instance
    ''' serializes with no date elements until the flags are set.
    ''' </summary>
    Private amputationField As Date
    
    Private amputationFieldSpecified As Boolean
    
    Private anginaField As Date
    
    Private anginaFieldSpecified As Boolean
    
    Private blindnessField As Date
    
    Private blindnessFieldSpecified As Boolean
    
    Private citizenIdField As String
    
    Private claudicatioField As Date
    
    Private claudicatioFieldSpecified As Boolean
    
    Private dialysisField As Date
    
    Private dialysisFieldSpecified As Boolean
    
    Private fundusField As Date
    
    Private fundusFieldSpecified As Boolean
    
    Private ictusField As Date
    
    Private ictusFieldSpecified As Boolean
    
    Private imaField As Date
    
    Private imaFieldSpecified As Boolean
    
    Private ischemicHeartConditionField As Date
    
    Private ischemicHeartConditionFieldSpecified As Boolean
    
    Private nephropathyField As Date
    
    Private nephropathyFieldSpecified As Boolean
    
    Private retinopathyField As Date
    
    Private retinopathyFieldSpecified As Boolean
    
    Private revascularizationField As Date
    
    Private revascularizationFieldSpecified As Boolean
    
    Private tiaField As Date
    
    Private tiaFieldSpecified As Boolean
    
    Private ulcerationsField As Date
    
    Private ulcerationsFieldSpecified As Boolean
    
    ''' <summary>
    ''' Setting this date alone does not put it in the XML; amputationSpecified must also be set to
    ''' True. Order 0 puts this element first in the written sequence.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
    Public Property amputation() As Date
        Get
            Return Me.amputationField
        End Get
        Set
            Me.amputationField = value
            ' The event fires on every assignment, even when the new value equals the old one.
            Me.RaisePropertyChanged("amputation")
        End Set
    End Property
    
    ''' <summary>
    ''' XmlIgnore keeps the flag out of the XML. The serializer links it to amputation only through
    ''' the "Specified" name suffix, so renaming either property breaks that link.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property amputationSpecified() As Boolean
        Get
            Return Me.amputationFieldSpecified
        End Get
        Set
            Me.amputationFieldSpecified = value
            Me.RaisePropertyChanged("amputationSpecified")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
    Public Property angina() As Date
        Get
            Return Me.anginaField
        End Get
        Set
            Me.anginaField = value
            Me.RaisePropertyChanged("angina")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property anginaSpecified() As Boolean
        Get
            Return Me.anginaFieldSpecified
        End Get
        Set
            Me.anginaFieldSpecified = value
            Me.RaisePropertyChanged("anginaSpecified")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=2)>  _
    Public Property blindness() As Date
        Get
            Return Me.blindnessField
        End Get
        Set
            Me.blindnessField = value
            Me.RaisePropertyChanged("blindness")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property blindnessSpecified() As Boolean
        Get
            Return Me.blindnessFieldSpecified
        End Get
        Set
            Me.blindnessFieldSpecified = value
            Me.RaisePropertyChanged("blindnessSpecified")
        End Set
    End Property
    
    ''' <summary>
    ''' citizenId has no Specified flag because String can be Nothing, and the serializer leaves the
    ''' element out in that case. Order 3 places it between blindness and claudicatio, not at the
    ''' end.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=3)>  _
    Public Property citizenId() As String
        Get
            Return Me.citizenIdField
        End Get
        Set
            Me.citizenIdField = value
            Me.RaisePropertyChanged("citizenId")
        End Set
    End Property
    
    ''' <summary>
    ''' The Order values run 0 to 14 without gaps across the elements, and adding an element means
    ''' renumbering so the sequence stays consistent.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=4)>  _
    Public Property claudicatio() As Date
        Get
            Return Me.claudicatioField
        End Get
        Set
            Me.claudicatioField = value
            Me.RaisePropertyChanged("claudicatio")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property claudicatioSpecified() As Boolean
        Get
            Return Me.claudicatioFieldSpecified
        End Get
        Set
            Me.claudicatioFieldSpecified = value
            Me.RaisePropertyChanged("claudicatioSpecified")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=5)>  _
    Public Property dialysis() As Date
        Get
            Return Me.dialysisField
        End Get
        Set
            Me.dialysisField = value
            Me.RaisePropertyChanged("dialysis")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property dialysisSpecified() As Boolean
        Get
            Return Me.dialysisFieldSpecified
        End Get
        Set
            Me.dialysisFieldSpecified = value
            Me.RaisePropertyChanged("dialysisSpecified")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=6)>  _
    Public Property fundus() As Date
        Get
            Return Me.fundusField
        End Get
        Set
            Me.fundusField = value
            Me.RaisePropertyChanged("fundus")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property fundusSpecified() As Boolean
        Get
            Return Me.fundusFieldSpecified
        End Get
        Set
            Me.fundusFieldSpecified = value
            Me.RaisePropertyChanged("fundusSpecified")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=7)>  _
    Public Property ictus() As Date
        Get
            Return Me.ictusField
        End Get
        Set
            Me.ictusField = value
            Me.RaisePropertyChanged("ictus")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property ictusSpecified() As Boolean
        Get
            Return Me.ictusFieldSpecified
        End Get
        Set
            Me.ictusFieldSpecified = value
            Me.RaisePropertyChanged("ictusSpecified")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=8)>  _
    Public Property ima() As Date
        Get
            Return Me.imaField
        End Get
        Set
            Me.imaField = value
            Me.RaisePropertyChanged("ima")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property imaSpecified() As Boolean
        Get
            Return Me.imaFieldSpecified
        End Get
        Set
            Me.imaFieldSpecified = value
            Me.RaisePropertyChanged("imaSpecified")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=9)>  _
    Public Property ischemicHeartCondition() As Date
        Get
            Return Me.ischemicHeartConditionField
        End Get
        Set
            Me.ischemicHeartConditionField = value
            Me.RaisePropertyChanged("ischemicHeartCondition")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property ischemicHeartConditionSpecified() As Boolean
        Get
            Return Me.ischemicHeartConditionFieldSpecified
        End Get
        Set
            Me.ischemicHeartConditionFieldSpecified = value
            Me.RaisePropertyChanged("ischemicHeartConditionSpecified")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=10)>  _
    Public Property nephropathy() As Date
        Get
            Return Me.nephropathyField
        End Get
        Set
            Me.nephropathyField = value
            Me.RaisePropertyChanged("nephropathy")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property nephropathySpecified() As Boolean
        Get
            Return Me.nephropathyFieldSpecified
        End Get
        Set
            Me.nephropathyFieldSpecified = value
            Me.RaisePropertyChanged("nephropathySpecified")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=11)>  _
    Public Property retinopathy() As Date
        Get
            Return Me.retinopathyField
        End Get
        Set
            Me.retinopathyField = value
            Me.RaisePropertyChanged("retinopathy")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property retinopathySpecified() As Boolean
        Get
            Return Me.retinopathyFieldSpecified
        End Get
        Set
            Me.retinopathyFieldSpecified = value
            Me.RaisePropertyChanged("retinopathySpecified")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=12)>  _
    Public Property revascularization() As Date
        Get
            Return Me.revascularizationField
        End Get
        Set
            Me.revascularizationField = value
            Me.RaisePropertyChanged("revascularization")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property revascularizationSpecified() As Boolean
        Get
            Return Me.revascularizationFieldSpecified
        End Get
        Set
            Me.revascularizationFieldSpecified = value
            Me.RaisePropertyChanged("revascularizationSpecified")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=13)>  _
    Public Property tia() As Date
        Get
            Return Me.tiaField
        End Get
        Set
            Me.tiaField = value
            Me.RaisePropertyChanged("tia")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property tiaSpecified() As Boolean
        Get
            Return Me.tiaFieldSpecified
        End Get
        Set
            Me.tiaFieldSpecified = value
            Me.RaisePropertyChanged("tiaSpecified")
        End Set
    End Property
    
    ''' <summary>
    ''' The last element in the sequence; its flag follows the same rule as the other dates.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=14)>  _
    Public Property ulcerations() As Date
        Get
            Return Me.ulcerationsField
        End Get
        Set
            Me.ulcerationsField = value
            Me.RaisePropertyChanged("ulcerations")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property ulcerationsSpecified() As Boolean
        Get
            Return Me.ulcerationsFieldSpecified
        End Get
        Set
            Me.ulcerationsFieldSpecified = value
            Me.RaisePropertyChanged("ulcerationsSpecified")
        End Set
    End Property
    
    ''' <summary>
    ''' Handlers receive the property name as a string, which matches the name passed in each
    ''' setter, and for flags it includes the "Specified" suffix.
    ''' </summary>
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    ''' <summary>
    ''' RaiseEvent does nothing when no handler is attached, so the setters work without
    ''' subscribers.
    ''' </summary>
    Protected Sub RaisePropertyChanged(ByVal propertyName As String)
        RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
    End Sub
End Class

''' <summary>
''' Carries an error code and message as two serializable string elements, in that order. It does
''' not inherit from Exception, so it is a data record that cannot be thrown or caught.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://air.di.bralalio.it/")>  _
Public Class AIRApplicationException
    Implements System.ComponentModel.INotifyPropertyChanged
    
    Private errorCodeField As String
    
    Private messageField As String
    
    ''' <summary>
    ''' Nothing is omitted from the output, and an element missing from the input leaves the
    ''' property as Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
    Public Property errorCode() As String
        Get
            Return Me.errorCodeField
        End Get
        Set
            Me.errorCodeField = value
            Me.RaisePropertyChanged("errorCode")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
    Public Property message() As String
        Get
            Return Me.messageField
        End Get
        Set
            Me.messageField = value
            Me.RaisePropertyChanged("message")
        End Set
    End Property
    
    ''' <summary>
    ''' Same change-notification pattern as patientComplications: every setter raises the event with
    ''' its own property name.
    ''' </summary>
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    Protected Sub RaisePropertyChanged(ByVal propertyName As String)
        RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
    End Sub
End Class

End Namespace

''' <summary>
''' Downloads the text at one URL. The URL is kept in an instance field, so a single instance can be
''' pointed at different addresses in turn with SetURL and Scarica.
''' </summary>
Friend Class ScaricaURL

    ''' <summary>
    ''' Only stores the string; it is not checked until Scarica passes it to WebRequest.Create.
    ''' </summary>
    Public Sub SetURL(ByVal strURL As String)
        m_strURL = strURL
    End Sub

    ''' <summary>
    ''' Returns the full response body decoded as UTF-8. Errors from creating the request or getting
    ''' the response are raised before the Try, so there is no response to close on those paths and
    ''' the exception reaches the caller. For HTTP, a status that is not a success raises a
    ''' WebException there.
    ''' </summary>
    Public Function Scarica() As String
        Dim osr_file As System.Net.WebRequest
        ' Create picks the request type from the URL scheme. It throws if m_strURL is Nothing or
        ' is not a valid URI.
        osr_file = System.Net.WebRequest.Create(m_strURL)

        Dim risponde As System.Net.WebResponse
        risponde = osr_file.GetResponse
        Try

        Dim Size As Integer = 0
        ' New Byte(128) allocates indices 0 to 128, so 129 bytes, but each Read is asked for at
        ' most 128.
        Dim Buffer As Byte() = New Byte(128) {}
        Dim StreamToRead As IO.Stream = risponde.GetResponseStream
        ' Read may return fewer than 128 bytes before the end; only a return of 0 means the stream
        ' is finished, which is why the loop tests Size = 0.
        Size = StreamToRead.Read(Buffer, 0, 128)
        Dim Reader As New System.Text.StringBuilder("")
        Dim Decodifica As System.Text.Decoder = System.Text.Encoding.UTF8.GetDecoder()
        ' The character buffer is sized from GetMaxCharCount(129), which is larger than the byte
        ' count of one read, so the characters decoded from any single read, including bytes held
        ' back from the previous read, fit without overflow.
        Dim Caratteri As Char() = New Char(System.Text.Encoding.UTF8.GetMaxCharCount(129)) {}
        Do Until Size = 0
            ' UTF-8 decoding keeps accented text intact. The decoder holds back bytes of a
            ' character that a read boundary splits, and finishes it on the next read.
            Reader.Append(Caratteri, 0, Decodifica.GetChars(Buffer, 0, Size, Caratteri, 0))
            ' The next read overwrites Buffer from index 0. This is correct because the decoder
            ' has already consumed or kept every byte it needs from the previous read.
            Size = StreamToRead.Read(Buffer, 0, 128)
        Loop
        ' A final call with zero bytes and flush True forces out any bytes the decoder is still
        ' holding. A truncated multi-byte sequence at the end becomes a replacement character
        ' instead of being lost silently.
        Reader.Append(Caratteri, 0, Decodifica.GetChars(Buffer, 0, 0, Caratteri, 0, True))
        Return Reader.ToString
        Finally
            ' Closing the response also closes its stream and frees the connection.
            risponde.Close()
        End Try
    End Function

    ''' <summary>
    ''' The field is public, so callers can set it directly without SetURL, and Scarica reads
    ''' whatever value it holds at the moment of the call.
    ''' </summary>
    Public m_strURL As String
End Class
