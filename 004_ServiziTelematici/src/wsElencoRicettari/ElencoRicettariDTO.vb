' Holds the request and result data for an elenco-ricettari query, built on the BustaTS header
' type. Input properties and output properties sit side by side in one object. Inputs include
' codRegioneIn, pinCodeIn, codFiscMed, dataConsegna and operazione. Outputs include
' arrayRecordRicettariOut, isOperazioneValida and listaMessaggi. XmlSerializer writes them in the
' Order sequence 0 to 7. Setters use RaisePropertyChanged inherited from BustaTS for change
' notification.
Namespace wsElencoRicettari

    ''' <summary>
    ''' The same instance goes out as the request and comes back filled as the result. Output fields
    ''' can therefore still hold values from an earlier call if the object is reused.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://elencoricettari.dto.auxservices.mir.sanita.finanze.it")>
    Public Class ElencoRicettariDTO
        Inherits BustaTS

        ''' <summary>
        ''' XmlArray writes one container element that holds one child per record, unlike a plain
        ''' XmlElement list. With IsNullable, a Nothing array becomes a nil container.
        ''' </summary>
        Private arrayRecordRicettariOutField() As ElencoRicettariRecord

        Private codRegioneInField As String

        ''' <summary>
        ''' A three-state value. Nothing is sent as a nil element and means no value was given,
        ''' which is different from False.
        ''' </summary>
        Private isOperazioneValidaField As System.Nullable(Of Boolean)

        Private listaMessaggiField() As MessageObj

        Private operazioneField As String

        Private pinCodeInField As String

        Private codFiscMedField As String

        Private dataConsegnaField As String

        <System.Xml.Serialization.XmlArrayItemAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), _
         System.Xml.Serialization.XmlArrayAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=True, Order:=0)> _
        Public Property arrayRecordRicettariOut() As ElencoRicettariRecord()
            Get
                Return Me.arrayRecordRicettariOutField
            End Get
            Set
                Me.arrayRecordRicettariOutField = value
                ' RaisePropertyChanged is not declared in this class, so notification depends on
                ' the inherited method.
                Me.RaisePropertyChanged("arrayRecordRicettariOut")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=True, Order:=1)> _
        Public Property codRegioneIn() As String
            Get
                Return Me.codRegioneInField
            End Get
            Set
                Me.codRegioneInField = value
                Me.RaisePropertyChanged("codRegioneIn")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=True, Order:=2)> _
        Public Property isOperazioneValida() As System.Nullable(Of Boolean)
            Get
                Return Me.isOperazioneValidaField
            End Get
            Set
                Me.isOperazioneValidaField = value
                Me.RaisePropertyChanged("isOperazioneValida")
            End Set
        End Property

        <System.Xml.Serialization.XmlArrayItemAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), _
         System.Xml.Serialization.XmlArrayAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=True, Order:=3)> _
        Public Property listaMessaggi() As MessageObj()
            Get
                Return Me.listaMessaggiField
            End Get
            Set
                Me.listaMessaggiField = value
                Me.RaisePropertyChanged("listaMessaggi")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=True, Order:=4)> _
        Public Property operazione() As String
            Get
                Return Me.operazioneField
            End Get
            Set
                Me.operazioneField = value
                Me.RaisePropertyChanged("operazione")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=True, Order:=5)> _
        Public Property pinCodeIn() As String
            Get
                Return Me.pinCodeInField
            End Get
            Set
                Me.pinCodeInField = value
                Me.RaisePropertyChanged("pinCodeIn")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=True, Order:=6)> _
        Public Property codFiscMed() As String
            Get
                Return Me.codFiscMedField
            End Get
            Set
                Me.codFiscMedField = value
                Me.RaisePropertyChanged("codFiscMed")
            End Set
        End Property

        ''' <summary>
        ''' The delivery date is kept as a string, so its format must already match what the service
        ''' expects. No conversion happens here.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=True, Order:=7)> _
        Public Property dataConsegna() As String
            Get
                Return Me.dataConsegnaField
            End Get
            Set
                Me.dataConsegnaField = value
                Me.RaisePropertyChanged("dataConsegna")
            End Set
        End Property

    End Class

End Namespace
