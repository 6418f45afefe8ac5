' Object model for XML messages handled by XmlSerializer: each class maps to an element in the
' service namespace, and its properties map to child elements in the sequence fixed by their Order
' values. documentoSpesa wraps an idDocumentoFiscale, a payment date, an optional flag,
' cfCittadino and an array of documentoSpesaVoceSpesa lines. The refund request nests a whole
' documentoSpesa after its own document id, while the cancellation request carries only the id.
' The two response classes pair esitoChiamata and protocollo strings with a list of message
' objects. Every setter stores its value and then raises PropertyChanged, so bound views follow
' each edit.
Namespace wsDocumentoFatture
    
    ''' <summary>
    ''' XmlType puts the class's elements in the service namespace, and Serializable also allows
    ''' formatter serialization of its fields. XmlSerializer requires that every serialized member
    ''' of a class carries an Order once any member does, so a property added here needs one too.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://documentospesap730.sanita.finanze.it")>  _
    Public Class documentoSpesa
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' A Nothing value makes XmlSerializer leave out the idSpesa element entirely, because
        ''' element members are not nillable by default.
        ''' </summary>
        Private idSpesaField As idDocumentoFiscale
        
        ''' <summary>
        ''' Date is a value type, so this element is always written, and an instance never assigned
        ''' goes out as 0001-01-01.
        ''' </summary>
        Private dataPagamentoField As Date
        
        Private flagPagamentoAnticipatoField As Integer
        
        ''' <summary>
        ''' XmlSerializer finds this by the name pattern member plus Specified.
        ''' flagPagamentoAnticipato is written only while it is True, and reading sets it to True
        ''' when the element is present. Assigning the flag does not set it.
        ''' </summary>
        Private flagPagamentoAnticipatoFieldSpecified As Boolean
        
        Private cfCittadinoField As String
        
        Private voceSpesaField() As documentoSpesaVoceSpesa
        
        ''' <summary>
        ''' Order 0 makes idSpesa the first child element, ahead of dataPagamento.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property idSpesa() As idDocumentoFiscale
            Get
                Return Me.idSpesaField
            End Get
            Set
                Me.idSpesaField = value
                Me.RaisePropertyChanged("idSpesa")
            End Set
        End Property
        
        ''' <summary>
        ''' DataType date keeps only the calendar day. A value carrying a time such as 15:30 is
        ''' written with the year, month and day alone, and reading it back yields midnight.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date", Order:=1)>  _
        Public Property dataPagamento() As Date
            Get
                Return Me.dataPagamentoField
            End Get
            Set
                Me.dataPagamentoField = value
                Me.RaisePropertyChanged("dataPagamento")
            End Set
        End Property
        
        ''' <summary>
        ''' The Integer is written as plain decimal text, for example 1, but only when
        ''' flagPagamentoAnticipatoSpecified is True. Otherwise the element is absent even if the
        ''' value is non-zero.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property flagPagamentoAnticipato() As Integer
            Get
                Return Me.flagPagamentoAnticipatoField
            End Get
            Set
                Me.flagPagamentoAnticipatoField = value
                Me.RaisePropertyChanged("flagPagamentoAnticipato")
            End Set
        End Property
        
        ''' <summary>
        ''' XmlIgnore keeps this switch itself out of the XML. Callers setting
        ''' flagPagamentoAnticipato must also set this to True, or the value is silently dropped.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property flagPagamentoAnticipatoSpecified() As Boolean
            Get
                Return Me.flagPagamentoAnticipatoFieldSpecified
            End Get
            Set
                Me.flagPagamentoAnticipatoFieldSpecified = value
                Me.RaisePropertyChanged("flagPagamentoAnticipatoSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' A Nothing string omits the element, while an empty string writes an empty element, so
        ''' the two are not equivalent on the wire.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property cfCittadino() As String
            Get
                Return Me.cfCittadinoField
            End Get
            Set
                Me.cfCittadinoField = value
                Me.RaisePropertyChanged("cfCittadino")
            End Set
        End Property
        
        ''' <summary>
        ''' An element name without XmlArray writes the items as repeated voceSpesa siblings
        ''' directly inside documentoSpesa, with no wrapper. Three items give three voceSpesa
        ''' elements, and a Nothing or empty array gives none. On reading, the siblings are gathered
        ''' into a new array.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("voceSpesa", Order:=4)>  _
        Public Property voceSpesa() As documentoSpesaVoceSpesa()
            Get
                Return Me.voceSpesaField
            End Get
            Set
                Me.voceSpesaField = value
                Me.RaisePropertyChanged("voceSpesa")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' RaiseEvent does nothing when no handler is attached, so setters work without
        ''' subscribers. The name passed must match the property name exactly, or bindings keyed on
        ''' that name miss the change. No equality check is made, so assigning the same value still
        ''' raises the event.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' AnonymousType marks this as the inline type of the voceSpesa element rather than a named
    ''' schema type, so it appears only as items of documentoSpesa.voceSpesa.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://documentospesap730.sanita.finanze.it")>  _
    Public Class documentoSpesaVoceSpesa
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' There is no Specified companion, so tipoSpesa is always written, and an instance left
        ''' unset sends the enum's default value.
        ''' </summary>
        Private tipoSpesaField As documentoSpesaVoceSpesaTipoSpesa
        
        Private flagTipoSpesaField As documentoSpesaVoceSpesaFlagTipoSpesa
        
        ''' <summary>
        ''' This works as the switch for flagTipoSpesa. While it is False that element is omitted,
        ''' whatever flagTipoSpesa holds.
        ''' </summary>
        Private flagTipoSpesaFieldSpecified As Boolean
        
        ''' <summary>
        ''' The Double is always written. XmlSerializer formats it with the invariant culture, so
        ''' 12.5 goes out as 12.5 even on a machine that uses a decimal comma. Amounts produced by
        ''' arithmetic keep binary rounding, so 0.1 + 0.2 is written as 0.30000000000000004 unless
        ''' it is rounded before assignment.
        ''' </summary>
        Private importoField As Double
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property tipoSpesa() As documentoSpesaVoceSpesaTipoSpesa
            Get
                Return Me.tipoSpesaField
            End Get
            Set
                Me.tipoSpesaField = value
                Me.RaisePropertyChanged("tipoSpesa")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property flagTipoSpesa() As documentoSpesaVoceSpesaFlagTipoSpesa
            Get
                Return Me.flagTipoSpesaField
            End Get
            Set
                Me.flagTipoSpesaField = value
                Me.RaisePropertyChanged("flagTipoSpesa")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property flagTipoSpesaSpecified() As Boolean
            Get
                Return Me.flagTipoSpesaFieldSpecified
            End Get
            Set
                Me.flagTipoSpesaFieldSpecified = value
                Me.RaisePropertyChanged("flagTipoSpesaSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' Order 2 places importo after tipoSpesa and the optional flagTipoSpesa inside each
        ''' voceSpesa element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property importo() As Double
            Get
                Return Me.importoField
            End Get
            Set
                Me.importoField = value
                Me.RaisePropertyChanged("importo")
            End Set
        End Property
        
        ''' <summary>
        ''' Each class declares its own event and raiser, because none of them shares a base class
        ''' beyond Object.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' The request is written as six children in fixed order: the three opzionale strings, pincode,
    ''' Proprietario, then the document id. Any member left Nothing is omitted rather than sent
    ''' empty.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://documentospesap730.sanita.finanze.it")>  _
    Public Class cancellazioneDocumentoSpesaRequest
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' The opzionale strings are passed through untouched. Nothing omits each one, and an empty
        ''' string produces an empty element.
        ''' </summary>
        Private opzionale1Field As String
        
        Private opzionale2Field As String
        
        Private opzionale3Field As String
        
        ''' <summary>
        ''' pincode is held and written as plain text, like the other strings.
        ''' </summary>
        Private pincodeField As String
        
        Private proprietarioField As proprietario
        
        Private idCancellazioneDocumentoFiscaleField As idDocumentoFiscale
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property opzionale1() As String
            Get
                Return Me.opzionale1Field
            End Get
            Set
                Me.opzionale1Field = value
                Me.RaisePropertyChanged("opzionale1")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property opzionale2() As String
            Get
                Return Me.opzionale2Field
            End Get
            Set
                Me.opzionale2Field = value
                Me.RaisePropertyChanged("opzionale2")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property opzionale3() As String
            Get
                Return Me.opzionale3Field
            End Get
            Set
                Me.opzionale3Field = value
                Me.RaisePropertyChanged("opzionale3")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property pincode() As String
            Get
                Return Me.pincodeField
            End Get
            Set
                Me.pincodeField = value
                Me.RaisePropertyChanged("pincode")
            End Set
        End Property
        
        ''' <summary>
        ''' XmlElement gives no name here, so the element takes the property's name and is written
        ''' as Proprietario with a capital P. VB ignores case but XML does not, so renaming the
        ''' property changes the element name the receiver sees.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property Proprietario() As proprietario
            Get
                Return Me.proprietarioField
            End Get
            Set
                Me.proprietarioField = value
                ' The event name uses the capitalised property name, matching the property rather
                ' than its type.
                Me.RaisePropertyChanged("Proprietario")
            End Set
        End Property
        
        ''' <summary>
        ''' This has the same idDocumentoFiscale shape as documentoSpesa.idSpesa and is written
        ''' last, after Proprietario.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property idCancellazioneDocumentoFiscale() As idDocumentoFiscale
            Get
                Return Me.idCancellazioneDocumentoFiscaleField
            End Get
            Set
                Me.idCancellazioneDocumentoFiscaleField = value
                Me.RaisePropertyChanged("idCancellazioneDocumentoFiscale")
            End Set
        End Property
        
        ''' <summary>
        ''' A handler attached here is notified for each of the six setters, each passing its own
        ''' property name.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' The first five children match the cancellation request. After them come the refund id and a
    ''' nested documentoSpesa. The two request classes are separate types, so code that builds both
    ''' must fill each one on its own.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://documentospesap730.sanita.finanze.it")>  _
    Public Class rimborsoDocumentoSpesaRequest
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private opzionale1Field As String
        
        Private opzionale2Field As String
        
        Private opzionale3Field As String
        
        Private pincodeField As String
        
        Private proprietarioField As proprietario
        
        ''' <summary>
        ''' This carries its own idDocumentoFiscale, separate from the idSpesa inside
        ''' DocumentoSpesa. Both are serialized, each under its own element name.
        ''' </summary>
        Private idRimborsoDocumentoFiscaleField As idDocumentoFiscale
        
        Private documentoSpesaField As documentoSpesa
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property opzionale1() As String
            Get
                Return Me.opzionale1Field
            End Get
            Set
                Me.opzionale1Field = value
                Me.RaisePropertyChanged("opzionale1")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property opzionale2() As String
            Get
                Return Me.opzionale2Field
            End Get
            Set
                Me.opzionale2Field = value
                Me.RaisePropertyChanged("opzionale2")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property opzionale3() As String
            Get
                Return Me.opzionale3Field
            End Get
            Set
                Me.opzionale3Field = value
                Me.RaisePropertyChanged("opzionale3")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property pincode() As String
            Get
                Return Me.pincodeField
            End Get
            Set
                Me.pincodeField = value
                Me.RaisePropertyChanged("pincode")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property Proprietario() As proprietario
            Get
                Return Me.proprietarioField
            End Get
            Set
                Me.proprietarioField = value
                Me.RaisePropertyChanged("Proprietario")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property idRimborsoDocumentoFiscale() As idDocumentoFiscale
            Get
                Return Me.idRimborsoDocumentoFiscaleField
            End Get
            Set
                Me.idRimborsoDocumentoFiscaleField = value
                Me.RaisePropertyChanged("idRimborsoDocumentoFiscale")
            End Set
        End Property
        
        ''' <summary>
        ''' The element takes the property name DocumentoSpesa with a capital D. Inside it, the
        ''' nested object writes idSpesa, dataPagamento, flagPagamentoAnticipato, cfCittadino and
        ''' the voceSpesa items in documentoSpesa's own order.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property DocumentoSpesa() As documentoSpesa
            Get
                Return Me.documentoSpesaField
            End Get
            Set
                Me.documentoSpesaField = value
                Me.RaisePropertyChanged("DocumentoSpesa")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' esitoChiamata and protocollo are kept as raw strings with no parsing, so callers compare the
    ''' text exactly as received.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://documentospesap730.sanita.finanze.it")>  _
    Public Class rimborsoDocumentoSpesaResponse
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private esitoChiamataField As String
        
        Private protocolloField As String
        
        ''' <summary>
        ''' The message array stays Nothing when the reply has no listaMessaggi element, so callers
        ''' must check for Nothing before looping.
        ''' </summary>
        Private listaMessaggiField() As rimborsoDocumentoSpesaResponseMessaggio
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property esitoChiamata() As String
            Get
                Return Me.esitoChiamataField
            End Get
            Set
                Me.esitoChiamataField = value
                Me.RaisePropertyChanged("esitoChiamata")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property protocollo() As String
            Get
                Return Me.protocolloField
            End Get
            Set
                Me.protocolloField = value
                Me.RaisePropertyChanged("protocollo")
            End Set
        End Property
        
        ''' <summary>
        ''' XmlArray together with XmlArrayItem writes a listaMessaggi wrapper containing one
        ''' messaggio element per entry. Because IsNullable is False, a Nothing entry in the array
        ''' is skipped rather than written as a nil element. An empty wrapper reads back as an empty
        ''' array, not Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=2),  _
         System.Xml.Serialization.XmlArrayItemAttribute("messaggio", IsNullable:=false)>  _
        Public Property listaMessaggi() As rimborsoDocumentoSpesaResponseMessaggio()
            Get
                Return Me.listaMessaggiField
            End Get
            Set
                Me.listaMessaggiField = value
                Me.RaisePropertyChanged("listaMessaggi")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' This is the inline type for messaggio items of the refund response. codice, descrizione and
    ''' tipo are read as plain strings, and any of them may stay Nothing if its element is absent.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://documentospesap730.sanita.finanze.it")>  _
    Public Class rimborsoDocumentoSpesaResponseMessaggio
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private codiceField As String
        
        Private descrizioneField As String
        
        ''' <summary>
        ''' tipo is kept as text with no enum mapping, so new values from the service deserialize
        ''' without error.
        ''' </summary>
        Private tipoField As String
        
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
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property descrizione() As String
            Get
                Return Me.descrizioneField
            End Get
            Set
                Me.descrizioneField = value
                Me.RaisePropertyChanged("descrizione")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property tipo() As String
            Get
                Return Me.tipoField
            End Get
            Set
                Me.tipoField = value
                Me.RaisePropertyChanged("tipo")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' The layout is identical to the refund response, with esitoChiamata, protocollo and a wrapped
    ''' messaggio list, but the list holds variazioneDocumentoSpesaResponseMessaggio objects.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://documentospesap730.sanita.finanze.it")>  _
    Public Class variazioneDocumentoSpesaResponse
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private esitoChiamataField As String
        
        Private protocolloField As String
        
        Private listaMessaggiField() As variazioneDocumentoSpesaResponseMessaggio
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property esitoChiamata() As String
            Get
                Return Me.esitoChiamataField
            End Get
            Set
                Me.esitoChiamataField = value
                Me.RaisePropertyChanged("esitoChiamata")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property protocollo() As String
            Get
                Return Me.protocolloField
            End Get
            Set
                Me.protocolloField = value
                Me.RaisePropertyChanged("protocollo")
            End Set
        End Property
        
        ''' <summary>
        ''' This uses the same wrapper rule as the refund response. The element names listaMessaggi
        ''' and messaggio are shared, but items map to this class's own message type.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=2),  _
         System.Xml.Serialization.XmlArrayItemAttribute("messaggio", IsNullable:=false)>  _
        Public Property listaMessaggi() As variazioneDocumentoSpesaResponseMessaggio()
            Get
                Return Me.listaMessaggiField
            End Get
            Set
                Me.listaMessaggiField = value
                Me.RaisePropertyChanged("listaMessaggi")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' This has the same three strings as the other message classes but is a distinct type. Passing
    ''' messages between responses means copying codice, descrizione and tipo field by field.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://documentospesap730.sanita.finanze.it")>  _
    Public Class variazioneDocumentoSpesaResponseMessaggio
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private codiceField As String
        
        Private descrizioneField As String
        
        Private tipoField As String
        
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
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property descrizione() As String
            Get
                Return Me.descrizioneField
            End Get
            Set
                Me.descrizioneField = value
                Me.RaisePropertyChanged("descrizione")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property tipo() As String
            Get
                Return Me.tipoField
            End Get
            Set
                Me.tipoField = value
                Me.RaisePropertyChanged("tipo")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' This composite key is built from pIva, dataEmissione and a nested numDocumentoFiscale. The
    ''' same type identifies a document in documentoSpesa.idSpesa and in the cancellation and refund
    ''' requests.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://documentospesap730.sanita.finanze.it")>  _
    Public Class idDocumentoFiscale
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private pIvaField As String
        
        Private dataEmissioneField As Date
        
        Private numDocumentoFiscaleField As idDocumentoFiscaleNumDocumentoFiscale
        
        ''' <summary>
        ''' DataType integer declares the element as xs:integer in the schema while the property
        ''' keeps text. The string must hold an integer literal to match that type.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="integer", Order:=0)>  _
        Public Property pIva() As String
            Get
                Return Me.pIvaField
            End Get
            Set
                Me.pIvaField = value
                Me.RaisePropertyChanged("pIva")
            End Set
        End Property
        
        ''' <summary>
        ''' Only the day of dataEmissione is written. As a value type it is always present,
        ''' defaulting to 0001-01-01 when never assigned.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date", Order:=1)>  _
        Public Property dataEmissione() As Date
            Get
                Return Me.dataEmissioneField
            End Get
            Set
                Me.dataEmissioneField = value
                Me.RaisePropertyChanged("dataEmissione")
            End Set
        End Property
        
        ''' <summary>
        ''' Order 2 nests numDocumentoFiscale last. A Nothing value omits the whole element,
        ''' including dispositivo and numDocumento.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property numDocumentoFiscale() As idDocumentoFiscaleNumDocumentoFiscale
            Get
                Return Me.numDocumentoFiscaleField
            End Get
            Set
                Me.numDocumentoFiscaleField = value
                Me.RaisePropertyChanged("numDocumentoFiscale")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' This is the inline type of the numDocumentoFiscale element. dispositivo is always written as
    ''' an Integer, even when it is 0, while numDocumento is omitted when Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://documentospesap730.sanita.finanze.it")>  _
    Public Class idDocumentoFiscaleNumDocumentoFiscale
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private dispositivoField As Integer
        
        Private numDocumentoField As String
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property dispositivo() As Integer
            Get
                Return Me.dispositivoField
            End Get
            Set
                Me.dispositivoField = value
                Me.RaisePropertyChanged("dispositivo")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property numDocumento() As String
            Get
                Return Me.numDocumentoField
            End Get
            Set
                Me.numDocumentoField = value
                Me.RaisePropertyChanged("numDocumento")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' This is the cancellation reply's message item, with codice, descrizione and tipo in that
    ''' element order. It is separate from the refund and variazione message classes despite the
    ''' same shape.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://documentospesap730.sanita.finanze.it")>  _
    Public Class cancellazioneDocumentoSpesaResponseMessaggio
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private codiceField As String
        
        Private descrizioneField As String
        
        Private tipoField As String
        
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
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property descrizione() As String
            Get
                Return Me.descrizioneField
            End Get
            Set
                Me.descrizioneField = value
                Me.RaisePropertyChanged("descrizione")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property tipo() As String
            Get
                Return Me.tipoField
            End Get
            Set
                Me.tipoField = value
                Me.RaisePropertyChanged("tipo")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' As in every class here, the event fires after the field is stored, so a handler
            ' reading the property sees the new value.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
End Namespace
