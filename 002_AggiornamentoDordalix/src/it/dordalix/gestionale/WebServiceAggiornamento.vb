' Client proxy for a SOAP service. Each remote operation has a blocking function that passes its
' arguments to the base class Invoke and casts the first result, and a pair of Async subs that
' start the same call through InvokeAsync. When an async call ends, the base class calls a cached
' SendOrPostCallback. That callback's private handler wraps the base InvokeCompletedEventArgs in
' the operation's own event args and raises the matching Completed event. The endpoint URL is read
' from application settings when the object is built. The shadowed Url and UseDefaultCredentials
' properties share one flag: default credentials are turned on for a localhost endpoint on port
' 1024 or higher, and turned off again when the URL leaves it, unless the caller chose them.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace it.dordalix.gestionale
    
    ''' <summary>
    ''' DebuggerStepThrough makes the debugger step over this class's code instead of into it. The
    ''' binding attribute names the SOAP binding that every SoapDocumentMethod below belongs to.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="WebServiceAggiornamentoSoap", [Namespace]:="http://tempuri.org/")>  _
    Public Class WebServiceAggiornamento
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Each of these completion callbacks stays Nothing until the first async call of its
        ''' operation, which points it at the matching private handler. Later calls reuse the same
        ''' delegate instead of creating a new one each time.
        ''' </summary>
        Private AggiornamentoFarmaDatiOperationCompleted As System.Threading.SendOrPostCallback
        
        Private AggiornamentoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private DataUltimaPrescrizioneGruppoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private AggMediciGruppoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private AggMediciAFTOperationCompleted As System.Threading.SendOrPostCallback
        
        Private InviaDatiAnagraficaOperationCompleted As System.Threading.SendOrPostCallback
        
        Private InviaDatiAnagraficaControlloCFOperationCompleted As System.Threading.SendOrPostCallback
        
        Private InviaDatiAnagraficaCFGruppoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private InviaDatiOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once a caller has assigned UseDefaultCredentials, or when the constructor found a
        ''' non-local endpoint. While it is False, the Url setter may switch default credentials off
        ''' by itself.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' The settings value must be Nothing or an absolute URI, because
        ''' IsLocalFileSystemWebService builds a Uri from it and a malformed string makes
        ''' construction throw.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' Goes through the shadowed Url setter, so the credential check there runs against
            ' whatever base URL exists before this first assignment.
            Me.Url = My.MySettings.Default.AggiornamentoDordalix_it_dordalix_gestionale_WebServiceAggiornamento
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' Assigning through Me marks the flag True, so the next line must set it back to
                ' False. If the two lines were swapped, the flag would stay True and the Url
                ' setter would never withdraw these automatic credentials.
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' A remote endpoint counts as an explicit choice, so the Url setter's condition
                ' can never pass for this instance and credentials are left alone.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows the base property, so this credential logic runs only when the object is used
        ''' through this class's type; code that holds it as SoapHttpClientProtocol sets the base
        ''' Url directly.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three tests must pass: the current base URL is local, credentials were not
                ' chosen by a caller, and the new URL is not local. Example: current URL is
                ' localhost on port 8080 with the flag False, and the new value is on another
                ' host, so credentials go off. If the new value is localhost on port 9000, the
                ' third test fails and they stay on.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly so the flag stays False; going through
                    ' Me.UseDefaultCredentials would record this automatic change as a caller's
                    ' choice.
                    MyBase.UseDefaultCredentials = false
                End If
                ' Stored only after the check, because the test above needs the old URL still in
                ' MyBase.Url.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Any assignment, even of the value already set, marks the choice as explicit and stops
        ''' the Url setter from changing credentials later.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Each Completed event is raised by its private handler once the matching async call ends,
        ''' carrying the results, error, cancellation flag and userState of that call.
        ''' </summary>
        Public Event AggiornamentoFarmaDatiCompleted As AggiornamentoFarmaDatiCompletedEventHandler
        
        Public Event AggiornamentoCompleted As AggiornamentoCompletedEventHandler
        
        Public Event DataUltimaPrescrizioneGruppoCompleted As DataUltimaPrescrizioneGruppoCompletedEventHandler
        
        Public Event AggMediciGruppoCompleted As AggMediciGruppoCompletedEventHandler
        
        Public Event AggMediciAFTCompleted As AggMediciAFTCompletedEventHandler
        
        Public Event InviaDatiAnagraficaCompleted As InviaDatiAnagraficaCompletedEventHandler
        
        Public Event InviaDatiAnagraficaControlloCFCompleted As InviaDatiAnagraficaControlloCFCompletedEventHandler
        
        Public Event InviaDatiAnagraficaCFGruppoCompleted As InviaDatiAnagraficaCFGruppoCompletedEventHandler
        
        Public Event InviaDatiCompleted As InviaDatiCompletedEventHandler
        
        ''' <summary>
        ''' Blocks until the response arrives. Invoke serializes the array elements by position
        ''' against this method's parameters, so the array must keep signature order. The byte array
        ''' is carried as base64 text in the response. SOAP faults and transport failures come back
        ''' as exceptions from Invoke.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/AggiornamentoFarmaDati", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AggiornamentoFarmaDati(ByVal Versioni As Integer, ByVal VersioneDatiBase As Integer, ByVal CodiceMedico As String, ByVal Operazione As String, ByVal Chiave As String) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            Dim results() As Object = Me.Invoke("AggiornamentoFarmaDati", New Object() {Versioni, VersioneDatiBase, CodiceMedico, Operazione, Chiave})
            ' The wrapped response carries one return element, found at index 0 of the results
            ' array.
            Return CType(results(0),Byte())
        End Function
        
        ''' <summary>
        ''' Forwards Nothing as userState, so handlers of AggiornamentoFarmaDatiCompleted receive
        ''' Nothing in UserState for calls started this way.
        ''' </summary>
        Public Overloads Sub AggiornamentoFarmaDatiAsync(ByVal Versioni As Integer, ByVal VersioneDatiBase As Integer, ByVal CodiceMedico As String, ByVal Operazione As String, ByVal Chiave As String)
            Me.AggiornamentoFarmaDatiAsync(Versioni, VersioneDatiBase, CodiceMedico, Operazione, Chiave, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns at once without waiting for the server; the outcome is delivered only through
        ''' the AggiornamentoFarmaDatiCompleted event.
        ''' </summary>
        Public Overloads Sub AggiornamentoFarmaDatiAsync(ByVal Versioni As Integer, ByVal VersioneDatiBase As Integer, ByVal CodiceMedico As String, ByVal Operazione As String, ByVal Chiave As String, ByVal userState As Object)
            ' Creates the callback on first use only, so every async call of this operation shares
            ' one delegate.
            If (Me.AggiornamentoFarmaDatiOperationCompleted Is Nothing) Then
                Me.AggiornamentoFarmaDatiOperationCompleted = AddressOf Me.OnAggiornamentoFarmaDatiOperationCompleted
            End If
            ' Uses the same argument order as the blocking version. The callback later receives an
            ' InvokeCompletedEventArgs holding this call's results or error.
            Me.InvokeAsync("AggiornamentoFarmaDati", New Object() {Versioni, VersioneDatiBase, CodiceMedico, Operazione, Chiave}, Me.AggiornamentoFarmaDatiOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' AggiornamentoFarmaDatiCompletedEvent is the hidden delegate field Visual Basic creates
        ''' for the event. Checking it first skips the cast and the allocation of event args when
        ''' nobody listens.
        ''' </summary>
        Private Sub OnAggiornamentoFarmaDatiOperationCompleted(ByVal arg As Object)
            If (Not (Me.AggiornamentoFarmaDatiCompletedEvent) Is Nothing) Then
                ' The arg posted by InvokeAsync is an InvokeCompletedEventArgs, so this cast
                ' matches what the base class sends to the callback.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent AggiornamentoFarmaDatiCompleted(Me, New AggiornamentoFarmaDatiCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same shape as AggiornamentoFarmaDati with AzioneAllineamento appended as a sixth
        ''' argument after Chiave; the base64 response is decoded into the returned bytes.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/Aggiornamento", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Aggiornamento(ByVal Versioni As Integer, ByVal VersioneDatiBase As Integer, ByVal CodiceMedico As String, ByVal Operazione As String, ByVal Chiave As String, ByVal AzioneAllineamento As String) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            ' Six elements, in the same order as the parameters; adding or reordering a parameter
            ' means changing this array to match.
            Dim results() As Object = Me.Invoke("Aggiornamento", New Object() {Versioni, VersioneDatiBase, CodiceMedico, Operazione, Chiave, AzioneAllineamento})
            Return CType(results(0),Byte())
        End Function
        
        Public Overloads Sub AggiornamentoAsync(ByVal Versioni As Integer, ByVal VersioneDatiBase As Integer, ByVal CodiceMedico As String, ByVal Operazione As String, ByVal Chiave As String, ByVal AzioneAllineamento As String)
            ' Passes Nothing as userState, so the completion event reports Nothing in UserState.
            Me.AggiornamentoAsync(Versioni, VersioneDatiBase, CodiceMedico, Operazione, Chiave, AzioneAllineamento, Nothing)
        End Sub
        
        Public Overloads Sub AggiornamentoAsync(ByVal Versioni As Integer, ByVal VersioneDatiBase As Integer, ByVal CodiceMedico As String, ByVal Operazione As String, ByVal Chiave As String, ByVal AzioneAllineamento As String, ByVal userState As Object)
            ' Lazily wires the callback to OnAggiornamentoOperationCompleted the first time an
            ' async Aggiornamento is started.
            If (Me.AggiornamentoOperationCompleted Is Nothing) Then
                Me.AggiornamentoOperationCompleted = AddressOf Me.OnAggiornamentoOperationCompleted
            End If
            Me.InvokeAsync("Aggiornamento", New Object() {Versioni, VersioneDatiBase, CodiceMedico, Operazione, Chiave, AzioneAllineamento}, Me.AggiornamentoOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when an async Aggiornamento finishes and forwards its outcome only if
        ''' AggiornamentoCompleted has subscribers.
        ''' </summary>
        Private Sub OnAggiornamentoOperationCompleted(ByVal arg As Object)
            If (Not (Me.AggiornamentoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent AggiornamentoCompleted(Me, New AggiornamentoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' DataAgg is a Date and is sent as an XML dateTime value. The two medical codes go in
        ''' titolare-then-scarico order, matching the array below.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/DataUltimaPrescrizioneGruppo", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DataUltimaPrescrizioneGruppo(ByVal Versioni As Integer, ByVal DataAgg As Date, ByVal CodiceMedicoTitolare As String, ByVal CodiceMedicoScarico As String, ByVal Operazione As String, ByVal Chiave As String) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            Dim results() As Object = Me.Invoke("DataUltimaPrescrizioneGruppo", New Object() {Versioni, DataAgg, CodiceMedicoTitolare, CodiceMedicoScarico, Operazione, Chiave})
            Return CType(results(0),Byte())
        End Function
        
        ''' <summary>
        ''' Shorthand that starts the call with a Nothing userState.
        ''' </summary>
        Public Overloads Sub DataUltimaPrescrizioneGruppoAsync(ByVal Versioni As Integer, ByVal DataAgg As Date, ByVal CodiceMedicoTitolare As String, ByVal CodiceMedicoScarico As String, ByVal Operazione As String, ByVal Chiave As String)
            Me.DataUltimaPrescrizioneGruppoAsync(Versioni, DataAgg, CodiceMedicoTitolare, CodiceMedicoScarico, Operazione, Chiave, Nothing)
        End Sub
        
        Public Overloads Sub DataUltimaPrescrizioneGruppoAsync(ByVal Versioni As Integer, ByVal DataAgg As Date, ByVal CodiceMedicoTitolare As String, ByVal CodiceMedicoScarico As String, ByVal Operazione As String, ByVal Chiave As String, ByVal userState As Object)
            ' Created once per instance, then reused for every later DataUltimaPrescrizioneGruppo
            ' async call.
            If (Me.DataUltimaPrescrizioneGruppoOperationCompleted Is Nothing) Then
                Me.DataUltimaPrescrizioneGruppoOperationCompleted = AddressOf Me.OnDataUltimaPrescrizioneGruppoOperationCompleted
            End If
            Me.InvokeAsync("DataUltimaPrescrizioneGruppo", New Object() {Versioni, DataAgg, CodiceMedicoTitolare, CodiceMedicoScarico, Operazione, Chiave}, Me.DataUltimaPrescrizioneGruppoOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Wraps the base completion data in DataUltimaPrescrizioneGruppoCompletedEventArgs before
        ''' raising the event.
        ''' </summary>
        Private Sub OnDataUltimaPrescrizioneGruppoOperationCompleted(ByVal arg As Object)
            If (Not (Me.DataUltimaPrescrizioneGruppoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent DataUltimaPrescrizioneGruppoCompleted(Me, New DataUltimaPrescrizioneGruppoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes eight arguments, the only operation with both a Boolean (RiceviTutto) and a second
        ''' trailing code (CodiceMedicoUtilizzatore); both go at the end of the array.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/AggMediciGruppo", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AggMediciGruppo(ByVal Versioni As Integer, ByVal DataAgg As Date, ByVal CodiceMedicoTitolare As String, ByVal CodiceMedicoScarico As String, ByVal Operazione As String, ByVal Chiave As String, ByVal RiceviTutto As Boolean, ByVal CodiceMedicoUtilizzatore As String) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            ' The Boolean and the Date are boxed into the Object array and serialized by their
            ' runtime types.
            Dim results() As Object = Me.Invoke("AggMediciGruppo", New Object() {Versioni, DataAgg, CodiceMedicoTitolare, CodiceMedicoScarico, Operazione, Chiave, RiceviTutto, CodiceMedicoUtilizzatore})
            Return CType(results(0),Byte())
        End Function
        
        Public Overloads Sub AggMediciGruppoAsync(ByVal Versioni As Integer, ByVal DataAgg As Date, ByVal CodiceMedicoTitolare As String, ByVal CodiceMedicoScarico As String, ByVal Operazione As String, ByVal Chiave As String, ByVal RiceviTutto As Boolean, ByVal CodiceMedicoUtilizzatore As String)
            Me.AggMediciGruppoAsync(Versioni, DataAgg, CodiceMedicoTitolare, CodiceMedicoScarico, Operazione, Chiave, RiceviTutto, CodiceMedicoUtilizzatore, Nothing)
        End Sub
        
        ''' <summary>
        ''' Same lazy callback pattern as the other operations; userState is handed back unchanged
        ''' in the completion event.
        ''' </summary>
        Public Overloads Sub AggMediciGruppoAsync(ByVal Versioni As Integer, ByVal DataAgg As Date, ByVal CodiceMedicoTitolare As String, ByVal CodiceMedicoScarico As String, ByVal Operazione As String, ByVal Chiave As String, ByVal RiceviTutto As Boolean, ByVal CodiceMedicoUtilizzatore As String, ByVal userState As Object)
            If (Me.AggMediciGruppoOperationCompleted Is Nothing) Then
                Me.AggMediciGruppoOperationCompleted = AddressOf Me.OnAggMediciGruppoOperationCompleted
            End If
            Me.InvokeAsync("AggMediciGruppo", New Object() {Versioni, DataAgg, CodiceMedicoTitolare, CodiceMedicoScarico, Operazione, Chiave, RiceviTutto, CodiceMedicoUtilizzatore}, Me.AggMediciGruppoOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises AggMediciGruppoCompleted with the results, error, cancellation flag and userState
        ''' of the finished call.
        ''' </summary>
        Private Sub OnAggMediciGruppoOperationCompleted(ByVal arg As Object)
            If (Not (Me.AggMediciGruppoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent AggMediciGruppoCompleted(Me, New AggMediciGruppoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Uses a parameter list of its own, without Operazione and Chiave, taking the Date plus
        ''' five strings after Versioni. Its array must follow this exact seven-element order.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/AggMediciAFT", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AggMediciAFT(ByVal Versioni As Integer, ByVal DataScaricoAFT As Date, ByVal CodiceMedicoTitolareAFT As String, ByVal CodiceMedicoAFT As String, ByVal ValoreAFT As String, ByVal CodiceCryptato As String, ByVal CodicePazienteAFT As String) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            Dim results() As Object = Me.Invoke("AggMediciAFT", New Object() {Versioni, DataScaricoAFT, CodiceMedicoTitolareAFT, CodiceMedicoAFT, ValoreAFT, CodiceCryptato, CodicePazienteAFT})
            Return CType(results(0),Byte())
        End Function
        
        ''' <summary>
        ''' Starts the call with Nothing as userState.
        ''' </summary>
        Public Overloads Sub AggMediciAFTAsync(ByVal Versioni As Integer, ByVal DataScaricoAFT As Date, ByVal CodiceMedicoTitolareAFT As String, ByVal CodiceMedicoAFT As String, ByVal ValoreAFT As String, ByVal CodiceCryptato As String, ByVal CodicePazienteAFT As String)
            Me.AggMediciAFTAsync(Versioni, DataScaricoAFT, CodiceMedicoTitolareAFT, CodiceMedicoAFT, ValoreAFT, CodiceCryptato, CodicePazienteAFT, Nothing)
        End Sub
        
        ''' <summary>
        ''' Wires OnAggMediciAFTOperationCompleted once, then starts the non-blocking call with the
        ''' same seven arguments as AggMediciAFT.
        ''' </summary>
        Public Overloads Sub AggMediciAFTAsync(ByVal Versioni As Integer, ByVal DataScaricoAFT As Date, ByVal CodiceMedicoTitolareAFT As String, ByVal CodiceMedicoAFT As String, ByVal ValoreAFT As String, ByVal CodiceCryptato As String, ByVal CodicePazienteAFT As String, ByVal userState As Object)
            If (Me.AggMediciAFTOperationCompleted Is Nothing) Then
                Me.AggMediciAFTOperationCompleted = AddressOf Me.OnAggMediciAFTOperationCompleted
            End If
            Me.InvokeAsync("AggMediciAFT", New Object() {Versioni, DataScaricoAFT, CodiceMedicoTitolareAFT, CodiceMedicoAFT, ValoreAFT, CodiceCryptato, CodicePazienteAFT}, Me.AggMediciAFTOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Does nothing when AggMediciAFTCompleted has no handler, so async results of this call
        ''' are dropped unless a handler is attached before the call ends.
        ''' </summary>
        Private Sub OnAggMediciAFTOperationCompleted(ByVal arg As Object)
            If (Not (Me.AggMediciAFTCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent AggMediciAFTCompleted(Me, New AggMediciAFTCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends data the other way: DatiInvio is serialized as base64 text in the request, and the
        ''' reply is a String instead of a byte array.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/InviaDatiAnagrafica", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function InviaDatiAnagrafica(ByVal Versioni As Integer, ByVal CodiceMedico As String, ByVal CodiceMedicoGruppo As String, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal DatiInvio() As Byte, ByVal Chiave As String, ByVal InviaTutto As Boolean) As String
            ' If DatiInvio is Nothing, it is still passed in the array, and serialization decides
            ' how the element is written.
            Dim results() As Object = Me.Invoke("InviaDatiAnagrafica", New Object() {Versioni, CodiceMedico, CodiceMedicoGruppo, DatiInvio, Chiave, InviaTutto})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Starts the upload with Nothing as userState.
        ''' </summary>
        Public Overloads Sub InviaDatiAnagraficaAsync(ByVal Versioni As Integer, ByVal CodiceMedico As String, ByVal CodiceMedicoGruppo As String, ByVal DatiInvio() As Byte, ByVal Chiave As String, ByVal InviaTutto As Boolean)
            Me.InviaDatiAnagraficaAsync(Versioni, CodiceMedico, CodiceMedicoGruppo, DatiInvio, Chiave, InviaTutto, Nothing)
        End Sub
        
        ''' <summary>
        ''' The byte array is captured by reference in the argument array, so changing its contents
        ''' before the request is serialized changes what gets sent.
        ''' </summary>
        Public Overloads Sub InviaDatiAnagraficaAsync(ByVal Versioni As Integer, ByVal CodiceMedico As String, ByVal CodiceMedicoGruppo As String, ByVal DatiInvio() As Byte, ByVal Chiave As String, ByVal InviaTutto As Boolean, ByVal userState As Object)
            If (Me.InviaDatiAnagraficaOperationCompleted Is Nothing) Then
                Me.InviaDatiAnagraficaOperationCompleted = AddressOf Me.OnInviaDatiAnagraficaOperationCompleted
            End If
            Me.InvokeAsync("InviaDatiAnagrafica", New Object() {Versioni, CodiceMedico, CodiceMedicoGruppo, DatiInvio, Chiave, InviaTutto}, Me.InviaDatiAnagraficaOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises InviaDatiAnagraficaCompleted carrying the String reply inside the Results of the
        ''' invoke args.
        ''' </summary>
        Private Sub OnInviaDatiAnagraficaOperationCompleted(ByVal arg As Object)
            If (Not (Me.InviaDatiAnagraficaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent InviaDatiAnagraficaCompleted(Me, New InviaDatiAnagraficaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same parameters and String reply as InviaDatiAnagrafica; only the SOAP action and
        ''' operation name differ, so the two must not be swapped in the Invoke call.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/InviaDatiAnagraficaControlloCF", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function InviaDatiAnagraficaControlloCF(ByVal Versioni As Integer, ByVal CodiceMedico As String, ByVal CodiceMedicoGruppo As String, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal DatiInvio() As Byte, ByVal Chiave As String, ByVal InviaTutto As Boolean) As String
            ' The operation name passed to Invoke selects the matching SoapDocumentMethod on this
            ' function, not the function's own name.
            Dim results() As Object = Me.Invoke("InviaDatiAnagraficaControlloCF", New Object() {Versioni, CodiceMedico, CodiceMedicoGruppo, DatiInvio, Chiave, InviaTutto})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Starts the call with Nothing as userState.
        ''' </summary>
        Public Overloads Sub InviaDatiAnagraficaControlloCFAsync(ByVal Versioni As Integer, ByVal CodiceMedico As String, ByVal CodiceMedicoGruppo As String, ByVal DatiInvio() As Byte, ByVal Chiave As String, ByVal InviaTutto As Boolean)
            Me.InviaDatiAnagraficaControlloCFAsync(Versioni, CodiceMedico, CodiceMedicoGruppo, DatiInvio, Chiave, InviaTutto, Nothing)
        End Sub
        
        ''' <summary>
        ''' Lazily creates its own callback, separate from the other upload operations, so their
        ''' completions never cross.
        ''' </summary>
        Public Overloads Sub InviaDatiAnagraficaControlloCFAsync(ByVal Versioni As Integer, ByVal CodiceMedico As String, ByVal CodiceMedicoGruppo As String, ByVal DatiInvio() As Byte, ByVal Chiave As String, ByVal InviaTutto As Boolean, ByVal userState As Object)
            If (Me.InviaDatiAnagraficaControlloCFOperationCompleted Is Nothing) Then
                Me.InviaDatiAnagraficaControlloCFOperationCompleted = AddressOf Me.OnInviaDatiAnagraficaControlloCFOperationCompleted
            End If
            Me.InvokeAsync("InviaDatiAnagraficaControlloCF", New Object() {Versioni, CodiceMedico, CodiceMedicoGruppo, DatiInvio, Chiave, InviaTutto}, Me.InviaDatiAnagraficaControlloCFOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Forwards the outcome only when InviaDatiAnagraficaControlloCFCompleted has subscribers.
        ''' </summary>
        Private Sub OnInviaDatiAnagraficaControlloCFOperationCompleted(ByVal arg As Object)
            If (Not (Me.InviaDatiAnagraficaControlloCFCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent InviaDatiAnagraficaControlloCFCompleted(Me, New InviaDatiAnagraficaControlloCFCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same layout as the other uploads, except that the third argument is named
        ''' CodiceMedicoGruppoCF; it still travels in the third array slot.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/InviaDatiAnagraficaCFGruppo", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function InviaDatiAnagraficaCFGruppo(ByVal Versioni As Integer, ByVal CodiceMedico As String, ByVal CodiceMedicoGruppoCF As String, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal DatiInvio() As Byte, ByVal Chiave As String, ByVal InviaTutto As Boolean) As String
            Dim results() As Object = Me.Invoke("InviaDatiAnagraficaCFGruppo", New Object() {Versioni, CodiceMedico, CodiceMedicoGruppoCF, DatiInvio, Chiave, InviaTutto})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Starts the call with Nothing as userState.
        ''' </summary>
        Public Overloads Sub InviaDatiAnagraficaCFGruppoAsync(ByVal Versioni As Integer, ByVal CodiceMedico As String, ByVal CodiceMedicoGruppoCF As String, ByVal DatiInvio() As Byte, ByVal Chiave As String, ByVal InviaTutto As Boolean)
            Me.InviaDatiAnagraficaCFGruppoAsync(Versioni, CodiceMedico, CodiceMedicoGruppoCF, DatiInvio, Chiave, InviaTutto, Nothing)
        End Sub
        
        ''' <summary>
        ''' Wires OnInviaDatiAnagraficaCFGruppoOperationCompleted on first use, then starts the
        ''' call.
        ''' </summary>
        Public Overloads Sub InviaDatiAnagraficaCFGruppoAsync(ByVal Versioni As Integer, ByVal CodiceMedico As String, ByVal CodiceMedicoGruppoCF As String, ByVal DatiInvio() As Byte, ByVal Chiave As String, ByVal InviaTutto As Boolean, ByVal userState As Object)
            If (Me.InviaDatiAnagraficaCFGruppoOperationCompleted Is Nothing) Then
                Me.InviaDatiAnagraficaCFGruppoOperationCompleted = AddressOf Me.OnInviaDatiAnagraficaCFGruppoOperationCompleted
            End If
            Me.InvokeAsync("InviaDatiAnagraficaCFGruppo", New Object() {Versioni, CodiceMedico, CodiceMedicoGruppoCF, DatiInvio, Chiave, InviaTutto}, Me.InviaDatiAnagraficaCFGruppoOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Wraps the base invoke args in InviaDatiAnagraficaCFGruppoCompletedEventArgs and raises
        ''' the event.
        ''' </summary>
        Private Sub OnInviaDatiAnagraficaCFGruppoOperationCompleted(ByVal arg As Object)
            If (Not (Me.InviaDatiAnagraficaCFGruppoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent InviaDatiAnagraficaCFGruppoCompleted(Me, New InviaDatiAnagraficaCFGruppoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Generic upload with the same six arguments as the anagrafica variants; DatiInvio goes
        ''' out as base64 and a String comes back.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/InviaDati", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function InviaDati(ByVal Versioni As Integer, ByVal CodiceMedico As String, ByVal CodiceMedicoGruppo As String, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal DatiInvio() As Byte, ByVal Chiave As String, ByVal InviaTutto As Boolean) As String
            Dim results() As Object = Me.Invoke("InviaDati", New Object() {Versioni, CodiceMedico, CodiceMedicoGruppo, DatiInvio, Chiave, InviaTutto})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Starts the call with Nothing as userState.
        ''' </summary>
        Public Overloads Sub InviaDatiAsync(ByVal Versioni As Integer, ByVal CodiceMedico As String, ByVal CodiceMedicoGruppo As String, ByVal DatiInvio() As Byte, ByVal Chiave As String, ByVal InviaTutto As Boolean)
            Me.InviaDatiAsync(Versioni, CodiceMedico, CodiceMedicoGruppo, DatiInvio, Chiave, InviaTutto, Nothing)
        End Sub
        
        ''' <summary>
        ''' Caches OnInviaDatiOperationCompleted as the callback, then starts the call without
        ''' blocking.
        ''' </summary>
        Public Overloads Sub InviaDatiAsync(ByVal Versioni As Integer, ByVal CodiceMedico As String, ByVal CodiceMedicoGruppo As String, ByVal DatiInvio() As Byte, ByVal Chiave As String, ByVal InviaTutto As Boolean, ByVal userState As Object)
            If (Me.InviaDatiOperationCompleted Is Nothing) Then
                Me.InviaDatiOperationCompleted = AddressOf Me.OnInviaDatiOperationCompleted
            End If
            Me.InvokeAsync("InviaDati", New Object() {Versioni, CodiceMedico, CodiceMedicoGruppo, DatiInvio, Chiave, InviaTutto}, Me.InviaDatiOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises InviaDatiCompleted only when someone has subscribed to it.
        ''' </summary>
        Private Sub OnInviaDatiOperationCompleted(ByVal arg As Object)
            If (Not (Me.InviaDatiCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent InviaDatiCompleted(Me, New InviaDatiCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Passes straight to the base class, which cancels the pending async call started with
        ''' this same userState object. Calls started through the overloads without userState were
        ''' given Nothing.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' A Nothing URL returns False before the Uri constructor runs, so an unset endpoint is
            ' treated as non-local.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' A relative or malformed string makes this constructor throw UriFormatException. The
            ' exception reaches whoever called the constructor or the Url setter.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' The host must equal localhost ignoring case, and Port reports either the explicit
            ' port or the scheme's default. Both conditions are needed for True.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
End Namespace
