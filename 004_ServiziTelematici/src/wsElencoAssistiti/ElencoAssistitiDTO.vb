Option Strict Off
Option Explicit On

Namespace wsElencoAssistiti
    
    ''' <summary>
    ''' Patient-list message of the ElencoAssistiti service. It inherits BustaTS (Reference.vb), whose
    ''' elements are written first. In: PIN (encrypted), ASL and region of the doctor; out: the records.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://elencoassistiti.dto.auxservices.mir.sanita.finanze.it")>  _
    Partial Public Class ElencoAssistitiDTO
        Inherits BustaTS
        
        ''' <summary>
        ''' Filled only from a reply. It is Nothing when the element is absent or nil, so check it
        ''' before looping over the records.
        ''' </summary>
        Private arrayRecordAssistitiOutField() As ElencoAssistitiRecord
        
        ''' <summary>
        ''' An input value the caller sets before sending. The service returns the records through
        ''' the array field above.
        ''' </summary>
        Private codAslMedInField As String
        
        Private codRegMedInField As String
        
        Private pinCodeInField As String
        
        ''' <summary>
        ''' Unqualified makes both the array element and its item elements carry no namespace.
        ''' Because IsNullable is true, a request whose output array is Nothing still writes the
        ''' element, marked xsi:nil. Order counts only within this class.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), _
         System.Xml.Serialization.XmlArrayAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=0)> _
        Public Property arrayRecordAssistitiOut() As ElencoAssistitiRecord()
            Get
                Return Me.arrayRecordAssistitiOutField
            End Get
            Set
                Me.arrayRecordAssistitiOutField = value
                ' RaisePropertyChanged is not declared in this class, so this call goes to the one
                ' inherited from BustaTS.
                Me.RaisePropertyChanged("arrayRecordAssistitiOut")
            End Set
        End Property

        ''' <summary>
        ''' IsNullable true means a Nothing value is written as an explicit nil element instead of
        ''' being left out. The element therefore always appears in the request.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=1)>  _
        Public Property codAslMedIn() As String
            Get
                Return Me.codAslMedInField
            End Get
            Set
                Me.codAslMedInField = value
                Me.RaisePropertyChanged("codAslMedIn")
            End Set
        End Property

        ''' <summary>
        ''' The region code follows the ASL code in element order. Order 2 must stay after 1 to
        ''' match the sequence the service expects.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=2)>  _
        Public Property codRegMedIn() As String
            Get
                Return Me.codRegMedInField
            End Get
            Set
                Me.codRegMedInField = value
                Me.RaisePropertyChanged("codRegMedIn")
            End Set
        End Property

        ''' <summary>
        ''' This property stores and sends the text unchanged. Any encryption has to happen before
        ''' the value is set.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=3)>  _
        Public Property pinCodeIn() As String
            Get
                Return Me.pinCodeInField
            End Get
            Set
                Me.pinCodeInField = value
                Me.RaisePropertyChanged("pinCodeIn")
            End Set
        End Property

    End Class
    
    ''' <summary>
    ''' One patient of the doctor as the service lists it; the dates are text starting dd/MM/yyyy
    ''' or yyyy-MM-dd (clsAnagrafiche reads their first 10 characters).
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://elencoassistiti.dto.auxservices.mir.sanita.finanze.it")>  _
    Partial Public Class ElencoAssistitiRecord
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Each record field is kept as raw text. No trimming, parsing or validation happens in
        ''' this class.
        ''' </summary>
        Private codAslField As String
        
        Private codFiscAssField As String
        
        Private cognomeField As String
        
        ''' <summary>
        ''' Because IsNullable allows nil, this can be Nothing. A caller that cuts the text to a
        ''' date must handle Nothing and strings shorter than the part it takes.
        ''' </summary>
        Private dataFineAssistenzaField As String
        
        Private dataInizioAssistenzaField As String
        
        Private nomeField As String
        
        ''' <summary>
        ''' Orders 0 to 5 follow the alphabetical sequence of the element names, which is the
        ''' sequence the reply is read in.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=0)>  _
        Public Property codAsl() As String
            Get
                Return Me.codAslField
            End Get
            Set
                Me.codAslField = value
                Me.RaisePropertyChanged("codAsl")
            End Set
        End Property

        ''' <summary>
        ''' The patient's tax code, as text. Nothing in this class checks its length or format.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=1)>  _
        Public Property codFiscAss() As String
            Get
                Return Me.codFiscAssField
            End Get
            Set
                Me.codFiscAssField = value
                Me.RaisePropertyChanged("codFiscAss")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=2)>  _
        Public Property cognome() As String
            Get
                Return Me.cognomeField
            End Get
            Set
                Me.cognomeField = value
                Me.RaisePropertyChanged("cognome")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=3)>  _
        Public Property dataFineAssistenza() As String
            Get
                Return Me.dataFineAssistenzaField
            End Get
            Set
                Me.dataFineAssistenzaField = value
                Me.RaisePropertyChanged("dataFineAssistenza")
            End Set
        End Property

        ''' <summary>
        ''' The start date has the same raw-text rules as the end date.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=4)>  _
        Public Property dataInizioAssistenza() As String
            Get
                Return Me.dataInizioAssistenzaField
            End Get
            Set
                Me.dataInizioAssistenzaField = value
                Me.RaisePropertyChanged("dataInizioAssistenza")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=5)>  _
        Public Property nome() As String
            Get
                Return Me.nomeField
            End Get
            Set
                Me.nomeField = value
                Me.RaisePropertyChanged("nome")
            End Set
        End Property

        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Raised from every setter, including during deserialization; with no handlers attached it
        ''' does nothing.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
End Namespace
