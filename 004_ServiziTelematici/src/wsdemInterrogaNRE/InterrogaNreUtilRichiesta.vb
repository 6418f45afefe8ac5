' Defines an XmlSerializer data class for a query request with nine string fields, each written as
' an element in the interroganreutilrichiesta namespace in the order fixed by Order 0 to 8.
' Setters store the value and raise PropertyChanged with the property name. Nothing is validated
' or parsed, so the values travel exactly as set.
Option Strict Off
Option Explicit On

Imports System
Imports System.Xml.Serialization
Imports System.ServiceModel

Namespace wsdemInterrogaNRE
    
    ''' <summary>
    ''' AnonymousType because the schema defines this element's type inline rather than as a named
    ''' type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://interroganreutilrichiesta.xsd.dem.sanita.finanze.it")>  _
    Public Class InterrogaNreUtilRichiesta
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Each backing field starts as Nothing, and a property still Nothing at serialization time
        ''' is left out of the XML, so unset filters are simply not sent.
        ''' </summary>
        Private pinCodeField As String
        
        Private codRegioneField As String
        
        Private nreField As String
        
        Private codLottoField As String
        
        Private cfMedicoField As String
        
        Private cfAssistitoField As String
        
        Private tipoPrescrField As String
        
        Private dataCompilazioneRicettaDalField As String
        
        Private dataCompilazioneRicettaAlField As String
        
        ''' <summary>
        ''' Order must appear on every serialized member once any member uses it; adding a property
        ''' without an Order makes XmlSerializer reject the type.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property pinCode() As String
            Get
                Return Me.pinCodeField
            End Get
            Set
                Me.pinCodeField = value
                Me.RaisePropertyChanged("pinCode")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property codRegione() As String
            Get
                Return Me.codRegioneField
            End Get
            Set
                Me.codRegioneField = value
                Me.RaisePropertyChanged("codRegione")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property nre() As String
            Get
                Return Me.nreField
            End Get
            Set
                Me.nreField = value
                Me.RaisePropertyChanged("nre")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property codLotto() As String
            Get
                Return Me.codLottoField
            End Get
            Set
                Me.codLottoField = value
                Me.RaisePropertyChanged("codLotto")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property cfMedico() As String
            Get
                Return Me.cfMedicoField
            End Get
            Set
                Me.cfMedicoField = value
                Me.RaisePropertyChanged("cfMedico")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property cfAssistito() As String
            Get
                Return Me.cfAssistitoField
            End Get
            Set
                Me.cfAssistitoField = value
                Me.RaisePropertyChanged("cfAssistito")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property tipoPrescr() As String
            Get
                Return Me.tipoPrescrField
            End Get
            Set
                Me.tipoPrescrField = value
                Me.RaisePropertyChanged("tipoPrescr")
            End Set
        End Property
        
        ''' <summary>
        ''' Both date bounds are strings, so their format is entirely up to the caller; nothing here
        ''' parses them or checks that dataCompilazioneRicettaDal precedes
        ''' dataCompilazioneRicettaAl.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
        Public Property dataCompilazioneRicettaDal() As String
            Get
                Return Me.dataCompilazioneRicettaDalField
            End Get
            Set
                Me.dataCompilazioneRicettaDalField = value
                Me.RaisePropertyChanged("dataCompilazioneRicettaDal")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=8)>  _
        Public Property dataCompilazioneRicettaAl() As String
            Get
                Return Me.dataCompilazioneRicettaAlField
            End Get
            Set
                Me.dataCompilazioneRicettaAlField = value
                Me.RaisePropertyChanged("dataCompilazioneRicettaAl")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' The name passed must match a property name exactly; RaiseEvent does nothing while no
        ''' handler is attached.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
End Namespace
