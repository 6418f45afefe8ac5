' Defines three XML-serializable data classes for a document spending service: an insertion
' request that nests an owner record and a document object, the owner record itself, and a
' cancellation response that carries an outcome, a protocol string and a list of messages. Each
' class keeps private backing fields behind public properties. The XmlElement or XmlArray Order
' values on those properties fix the element sequence in the XML. Every setter stores the value
' first and then raises PropertyChanged with the property's own name. No property validates or
' transforms its input.
Option Strict On
Option Explicit On

Imports System.CodeDom.Compiler
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace wsDocumentoFatture
    
    ''' <summary>
    ''' Request payload whose six properties serialize in Order 0 to 5: opzionale1, opzionale2,
    ''' opzionale3, pincode, Proprietario, then idInserimentoDocumentoFiscale. The XmlType attribute
    ''' qualifies the type with the schema namespace given there.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://documentospesap730.sanita.finanze.it")>  _
    Public Class inserimentoDocumentoSpesaRequest
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Backing fields start as Nothing. None of these elements is marked IsNullable, so
        ''' XmlSerializer leaves out any element whose member is still Nothing.
        ''' </summary>
        Private opzionale1Field As String
        
        Private opzionale2Field As String
        
        Private opzionale3Field As String
        
        Private pincodeField As String
        
        ''' <summary>
        ''' Holds the nested owner object, which is written as a child element containing the
        ''' proprietario fields in their own order.
        ''' </summary>
        Private proprietarioField As proprietario
        
        Private idInserimentoDocumentoFiscaleField As documentoSpesa
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property opzionale1() As String
            Get
                Return Me.opzionale1Field
            End Get
            Set
                Me.opzionale1Field = value
                ' The field is assigned before the event fires, so a handler that reads opzionale1
                ' during the callback gets the new value. The event fires on every assignment,
                ' even when the value is unchanged.
                Me.RaisePropertyChanged("opzionale1")
            End Set
        End Property
        
        '''<remarks/>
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
        
        '''<remarks/>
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
        
        '''<remarks/>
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
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property Proprietario() As proprietario
            Get
                Return Me.proprietarioField
            End Get
            Set
                Me.proprietarioField = value
                ' Both the notification name and the XML element name come from the property
                ' Proprietario, not from the lowercase type name. Renaming the property changes
                ' the element on the wire and means updating this string too.
                Me.RaisePropertyChanged("Proprietario")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property idInserimentoDocumentoFiscale() As documentoSpesa
            Get
                Return Me.idInserimentoDocumentoFiscaleField
            End Get
            Set
                Me.idInserimentoDocumentoFiscaleField = value
                Me.RaisePropertyChanged("idInserimentoDocumentoFiscale")
            End Set
        End Property
        
        ''' <summary>
        ''' Single notification event for the class; every setter reaches it through
        ''' RaisePropertyChanged.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' RaiseEvent does nothing when no handler is attached. The name passed in is a literal
        ''' string, so it must match the property exactly for binding code to refresh the right
        ''' member.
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
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://documentospesap730.sanita.finanze.it")>  _
    Public Class proprietario
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Owner fields serialize in Order 0 to 3 as codiceRegione, codiceAsl, codiceSSA, then
        ''' cfProprietario. All are plain strings with no format or length checks here.
        ''' </summary>
        Private codiceRegioneField As String
        
        Private codiceAslField As String
        
        Private codiceSSAField As String
        
        Private cfProprietarioField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property codiceRegione() As String
            Get
                Return Me.codiceRegioneField
            End Get
            Set
                Me.codiceRegioneField = value
                Me.RaisePropertyChanged("codiceRegione")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property codiceAsl() As String
            Get
                Return Me.codiceAslField
            End Get
            Set
                Me.codiceAslField = value
                Me.RaisePropertyChanged("codiceAsl")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property codiceSSA() As String
            Get
                Return Me.codiceSSAField
            End Get
            Set
                Me.codiceSSAField = value
                Me.RaisePropertyChanged("codiceSSA")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property cfProprietario() As String
            Get
                Return Me.cfProprietarioField
            End Get
            Set
                Me.cfProprietarioField = value
                Me.RaisePropertyChanged("cfProprietario")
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
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://documentospesap730.sanita.finanze.it")>  _
    Public Class cancellazioneDocumentoSpesaResponse
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' When a reply is deserialized, any of these elements that is absent from the XML leaves
        ''' its field as Nothing, so callers should test esitoChiamata and protocollo before using
        ''' them.
        ''' </summary>
        Private esitoChiamataField As String
        
        Private protocolloField As String
        
        ''' <summary>
        ''' Written as a listaMessaggi wrapper holding one messaggio element per entry. Because the
        ''' item is not IsNullable, Nothing entries are skipped rather than written as nil elements.
        ''' An absent wrapper leaves the field Nothing, while an empty wrapper yields an empty
        ''' array.
        ''' </summary>
        Private listaMessaggiField() As cancellazioneDocumentoSpesaResponseMessaggio
        
        '''<remarks/>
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
        
        '''<remarks/>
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
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=2),  _
         System.Xml.Serialization.XmlArrayItemAttribute("messaggio", IsNullable:=false)>  _
        Public Property listaMessaggi() As cancellazioneDocumentoSpesaResponseMessaggio()
            Get
                ' Returns the stored array itself. Changing its elements in place raises no
                ' PropertyChanged; only assigning a new array through the setter does.
                Return Me.listaMessaggiField
            End Get
            Set
                Me.listaMessaggiField = value
                Me.RaisePropertyChanged("listaMessaggi")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Protected, so a derived class can raise notifications for its own members through the
        ''' same event.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
End Namespace
