' Holds nomeFileAllegato and the three strings telematico1 to telematico3 as an object that
' XmlSerializer reads and writes, raising PropertyChanged from each setter.
Imports System.ComponentModel
Imports System.Xml.Serialization


Namespace wsInvioTelematico
    
    ''' <summary>
    ''' The four elements are written Unqualified in Order 0 to 3, and a Nothing value omits its
    ''' element. Nothing here checks that nomeFileAllegato refers to an actual file or that the
    ''' telematico values are filled in.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:attachment.ws.it")>  _
    Public Class ParametriInvio
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private nomeFileAllegatoField As String
        
        Private telematico1Field As String
        
        Private telematico2Field As String
        
        Private telematico3Field As String
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property nomeFileAllegato() As String
            Get
                Return Me.nomeFileAllegatoField
            End Get
            Set
                ' The value is stored before notifying, and there is no equality check, so
                ' assigning the same value notifies again.
                Me.nomeFileAllegatoField = value
                Me.RaisePropertyChanged("nomeFileAllegato")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property telematico1() As String
            Get
                Return Me.telematico1Field
            End Get
            Set
                Me.telematico1Field = value
                Me.RaisePropertyChanged("telematico1")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=2)>  _
        Public Property telematico2() As String
            Get
                Return Me.telematico2Field
            End Get
            Set
                Me.telematico2Field = value
                Me.RaisePropertyChanged("telematico2")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=3)>  _
        Public Property telematico3() As String
            Get
                Return Me.telematico3Field
            End Get
            Set
                Me.telematico3Field = value
                Me.RaisePropertyChanged("telematico3")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Raised after the field is set, carrying the exact property name; with no handler
        ''' attached, RaiseEvent does nothing.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
End Namespace
