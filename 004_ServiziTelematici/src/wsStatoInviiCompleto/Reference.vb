' Defines XML-serializable data classes for a response envelope. The envelope holds range strings,
' a nullable validity flag, messages, and an array of ElencoEsitoRicetteRecord entries, each of
' which carries its own Errori array. Every property setter stores the value and then raises
' PropertyChanged with the property's name, so listeners are notified on every assignment, even
' when the value has not changed. XmlSerializer attributes fix the element order, nullability and
' namespace of the XML.
Option Strict On
Option Explicit On


Namespace wsStatoInviiCompleto
    
    ''' <summary>
    ''' Envelope class. Its setters call RaisePropertyChanged, which it inherits from BustaTS.
    ''' XmlType places the type in the service's DTO namespace, so serialized instances match that
    ''' schema type.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://elencoanaliticoesitoricette.dto.auxservices.mir.sanita.finanze.it"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ElencoAnaliticoEsitoRicetteDTO
        Inherits BustaTS
        
        ''' <summary>
        ''' The properties expose the backing arrays directly. Changing an element in place raises
        ''' no notification; only assigning a new array does.
        ''' </summary>
        Private elencoEsitoRicetteRecordsField() As ElencoEsitoRicetteRecord
        
        Private dataFineRangeField As String
        
        Private dataIniRangeField As String
        
        ''' <summary>
        ''' Nullable so that absent (Nothing) is distinct from False. Because the element is marked
        ''' IsNullable, Nothing is written as an element with xsi:nil rather than being omitted.
        ''' </summary>
        Private isOperazioneValidaField As System.Nullable(Of Boolean)
        
        Private listaMessaggiField() As MessageObj
        
        Private operazioneField As String
        
        Private pinCodeInField As String
        
        Private protocolloSacField As String
        
        ''' <summary>
        ''' XmlArray wraps the records in an outer element with one child element per record.
        ''' Nothing is written as a nil outer element, and an empty array as an empty outer element.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), _
         System.Xml.Serialization.XmlArrayAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=0)> _
        Public Property elencoEsitoRicetteRecords() As ElencoEsitoRicetteRecord()
            Get
                Return Me.elencoEsitoRicetteRecordsField
            End Get
            Set(value As ElencoEsitoRicetteRecord())
                Me.elencoEsitoRicetteRecordsField = value
                Me.RaisePropertyChanged("elencoEsitoRicetteRecords")
            End Set
        End Property
        
        ''' <summary>
        ''' The range bounds are plain strings, so the serializer neither formats nor parses dates.
        ''' Callers convert them themselves.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=1)>  _
        Public Property dataFineRange() As String
            Get
                Return Me.dataFineRangeField
            End Get
            Set
                Me.dataFineRangeField = value
                Me.RaisePropertyChanged("dataFineRange")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=2)>  _
        Public Property dataIniRange() As String
            Get
                Return Me.dataIniRangeField
            End Get
            Set
                Me.dataIniRangeField = value
                Me.RaisePropertyChanged("dataIniRange")
            End Set
        End Property
        
        ''' <summary>
        ''' Order values 0 to 7 fix the element sequence. XmlSerializer requires every serialized
        ''' member of a class to carry Order once any member does, so a new property needs its own
        ''' distinct number.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=3)>  _
        Public Property isOperazioneValida() As System.Nullable(Of Boolean)
            Get
                Return Me.isOperazioneValidaField
            End Get
            Set
                Me.isOperazioneValidaField = value
                Me.RaisePropertyChanged("isOperazioneValida")
            End Set
        End Property
        
        ''' <summary>
        ''' Messages use the same wrapped-array layout as the records, with one child element per
        ''' MessageObj.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), _
         System.Xml.Serialization.XmlArrayAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=4)> _
        Public Property listaMessaggi() As MessageObj()
            Get
                Return Me.listaMessaggiField
            End Get
            Set(value As MessageObj())
                Me.listaMessaggiField = value
                Me.RaisePropertyChanged("listaMessaggi")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=5)>  _
        Public Property operazione() As String
            Get
                Return Me.operazioneField
            End Get
            Set
                Me.operazioneField = value
                Me.RaisePropertyChanged("operazione")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=6)>  _
        Public Property pinCodeIn() As String
            Get
                Return Me.pinCodeInField
            End Get
            Set
                Me.pinCodeInField = value
                Me.RaisePropertyChanged("pinCodeIn")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=7)>  _
        Public Property protocolloSac() As String
            Get
                Return Me.protocolloSacField
            End Get
            Set
                Me.protocolloSacField = value
                Me.RaisePropertyChanged("protocolloSac")
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' One record of the list. It inherits only Object, so it implements INotifyPropertyChanged
    ''' itself.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://elencoanaliticoesitoricette.dto.auxservices.mir.sanita.finanze.it")>  _
    Public Class ElencoEsitoRicetteRecord
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private codRicettaField As String
        
        Private dataAccoglienzaField As String
        
        Private protocolloSacField As String
        
        ''' <summary>
        ''' Each record holds its own error array, serialized as a wrapped array at Order 3.
        ''' </summary>
        Private erroriField() As Errori
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=0)>  _
        Public Property codRicetta() As String
            Get
                Return Me.codRicettaField
            End Get
            Set
                Me.codRicettaField = value
                Me.RaisePropertyChanged("codRicetta")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=1)>  _
        Public Property dataAccoglienza() As String
            Get
                Return Me.dataAccoglienzaField
            End Get
            Set
                Me.dataAccoglienzaField = value
                Me.RaisePropertyChanged("dataAccoglienza")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=2)>  _
        Public Property protocolloSac() As String
            Get
                Return Me.protocolloSacField
            End Get
            Set
                Me.protocolloSacField = value
                Me.RaisePropertyChanged("protocolloSac")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlArrayItemAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), _
         System.Xml.Serialization.XmlArrayAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=3)> _
        Public Property errori() As Errori()
            Get
                Return Me.erroriField
            End Get
            Set(value As Errori())
                Me.erroriField = value
                Me.RaisePropertyChanged("errori")
            End Set
        End Property
        
        ''' <summary>
        ''' Raised by every setter. If no handler is attached, RaiseEvent does nothing.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' The name passed in must match the property name exactly, because listeners that filter
        ''' on it will otherwise miss the change.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Error entry made of a codice string and a descrizione string, both written as nullable
    ''' elements in that order.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://elencoanaliticoesitoricette.dto.auxservices.mir.sanita.finanze.it")>  _
    Public Class Errori
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private codiceField As String
        
        Private descrizioneField As String
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=0)>  _
        Public Property codice() As String
            Get
                Return Me.codiceField
            End Get
            Set
                Me.codiceField = value
                Me.RaisePropertyChanged("codice")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=1)>  _
        Public Property descrizione() As String
            Get
                Return Me.descrizioneField
            End Get
            Set
                Me.descrizioneField = value
                Me.RaisePropertyChanged("descrizione")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Same notification helper as in the record class, raising PropertyChanged for this error
        ''' entry.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
End Namespace
