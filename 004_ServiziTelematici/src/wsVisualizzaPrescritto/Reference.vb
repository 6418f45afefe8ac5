Option Strict Off
Option Explicit On

Namespace wsVisualizzaPrescritto
    
    ''' <summary>
    ''' Request to read an electronic prescription: PIN (encrypted), doctor's tax code, NRE.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://visualizzaprescrittorichiesta.xsd.dem.sanita.finanze.it")>  _
    Public Class VisualizzaPrescrittoRichiesta
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Backing field of pinCode. As in the other classes, every setter stores its value first
        ''' and then raises PropertyChanged with the property's name.
        ''' </summary>
        Private pinCodeField As String
        
        Private cfMedicoField As String
        
        Private nreField As String
        
        ''' <summary>
        ''' Order 0 to 2 fixes the element sequence as pinCode, cfMedico, nre. AnonymousType on the
        ''' class means no type name is written for this element's content.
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
        Public Property cfMedico() As String
            Get
                Return Me.cfMedicoField
            End Get
            Set
                Me.cfMedicoField = value
                Me.RaisePropertyChanged("cfMedico")
            End Set
        End Property

        ''' <summary>
        ''' The NRE is sent as the string it is given; no check of its length or format happens
        ''' here.
        ''' </summary>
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

        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' RaiseEvent skips silently when no handler is attached, so the setters don't test for
        ''' listeners.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Client of the visualizzaPrescrittoPT contract (endpoint from app.config by its ConfigurationName).
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Partial Public Class visualizzaPrescrittoPTClient
        Inherits System.ServiceModel.ClientBase(Of ServiziTelematici.wsVisualizzaPrescritto.visualizzaPrescrittoPT)
        Implements ServiziTelematici.wsVisualizzaPrescritto.visualizzaPrescrittoPT
        
        ''' <summary>
        ''' Each constructor hands its arguments to ClientBase. The parameterless one uses the
        ''' single configured endpoint for visualizzaPrescrittoPT.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' This explicit contract implementation carries a long name so that the public
        ''' visualizzaPrescritto can take the bare request object.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function wsVisualizzaPrescritto_visualizzaPrescrittoPT_visualizzaPrescritto(ByVal request As ServiziTelematici.wsVisualizzaPrescritto.visualizzaPrescrittoRequest) As ServiziTelematici.wsVisualizzaPrescritto.visualizzaPrescrittoResponse Implements ServiziTelematici.wsVisualizzaPrescritto.visualizzaPrescrittoPT.visualizzaPrescritto
            ' Errors from the channel, such as faults or timeouts, come out of this call as
            ' exceptions.
            Return MyBase.Channel.visualizzaPrescritto(request)
        End Function
        
        ''' <summary>
        ''' The caller's request is wrapped in a message, sent through the contract method, and the
        ''' receipt inside the response comes back out.
        ''' </summary>
        Public Function visualizzaPrescritto(ByVal VisualizzaPrescrittoRichiesta As VisualizzaPrescrittoRichiesta) As VisualizzaPrescrittoRicevuta
            Dim inValue As ServiziTelematici.wsVisualizzaPrescritto.visualizzaPrescrittoRequest = New ServiziTelematici.wsVisualizzaPrescritto.visualizzaPrescrittoRequest()
            inValue.VisualizzaPrescrittoRichiesta = VisualizzaPrescrittoRichiesta
            ' The cast to the interface reaches the explicit implementation above. A direct call
            ' on Me would resolve to this same overload.
            Dim retVal As ServiziTelematici.wsVisualizzaPrescritto.visualizzaPrescrittoResponse = CType(Me,ServiziTelematici.wsVisualizzaPrescritto.visualizzaPrescrittoPT).visualizzaPrescritto(inValue)
            ' If the response carried no receipt, this returns Nothing, and the caller has to
            ' allow for it.
            Return retVal.VisualizzaPrescrittoRicevuta
        End Function
        
    End Class
    
End Namespace
