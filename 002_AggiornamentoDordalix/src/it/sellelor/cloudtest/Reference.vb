' Client-side proxy for the RPC-style SOAP service in the urn:FIMMGwsdl namespace, together with
' the data classes that service's messages use. FIMMGwsdl inherits SoapHttpClientProtocol and
' offers each of its four operations in two forms: a blocking Function that calls Invoke and casts
' the first returned value to String, and a pair of Async overloads that call InvokeAsync with a
' cached callback. That callback wraps the base class's InvokeCompletedEventArgs in a typed args
' object and raises the matching Completed event, but only while a handler is attached.
' CancelAsync passes a userState token to the base class to stop a pending call. The remaining
' classes are plain property bags mapped to SOAP-encoded types; each wrapper class holds a single
' array of another bag.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace it.sellelor.cloudtest
    
    Partial Public Class FIMMGwsdl
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        '''<remarks/>
        Public Event cambioPwdCompleted As cambioPwdCompletedEventHandler
        
        '''<remarks/>
        Public Event insertDataMetedaCompleted As insertDataMetedaCompletedEventHandler
        
        '''<remarks/>
        Public Event exportPazientiMetedaCompleted As exportPazientiMetedaCompletedEventHandler
        
        '''<remarks/>
        Public Event exportPazienteMetedaCompleted As exportPazienteMetedaCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:FIMMGwsdl#cambioPwd", RequestNamespace:="urn:FIMMGwsdl", ResponseNamespace:="urn:FIMMGwsdl")>  _
        Public Function cambioPwd(ByVal token As String, ByVal keycartella As String, ByVal oldpwd As String, ByVal newpwd As String) As <System.Xml.Serialization.SoapElementAttribute("return")> String
            ' Invoke serializes the arguments as RPC-encoded parameters, posts them to the Url
            ' inherited from the base class, and blocks until a reply arrives; a SOAP fault is
            ' raised as a SoapException. Values are matched to parameters by position, so the
            ' array order must match the parameter list.
            Dim results() As Object = Me.Invoke("cambioPwd", New Object() {token, keycartella, oldpwd, newpwd})
            ' results(0) is the element named return, as set by the SoapElementAttribute on the
            ' return type. With Option Strict Off, CType converts it to String, and a nil return
            ' comes back as Nothing.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub cambioPwdAsync(ByVal token As String, ByVal keycartella As String, ByVal oldpwd As String, ByVal newpwd As String)
            ' This overload passes Nothing as userState, so the Completed event args carry no
            ' token and a handler cannot use it to tell overlapping cambioPwd calls apart.
            Me.cambioPwdAsync(token, keycartella, oldpwd, newpwd, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub cambioPwdAsync(ByVal token As String, ByVal keycartella As String, ByVal oldpwd As String, ByVal newpwd As String, ByVal userState As Object)
            ' The callback delegate is created on the first asynchronous call and reused for every
            ' later one, so repeated calls do not create new delegates.
            If (Me.cambioPwdOperationCompleted Is Nothing) Then
                Me.cambioPwdOperationCompleted = AddressOf Me.OncambioPwdOperationCompleted
            End If
            ' InvokeAsync returns at once. When a reply, a fault or a cancellation arrives, it
            ' hands an InvokeCompletedEventArgs to the cached callback, posted through the
            ' synchronization context that was current when this call was made.
            Me.InvokeAsync("cambioPwd", New Object() {token, keycartella, oldpwd, newpwd}, Me.cambioPwdOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for the asynchronous cambioPwd call. cambioPwdCompletedEvent is the
        ''' hidden backing field that Visual Basic creates for the cambioPwdCompleted event. While
        ''' no handler is attached it is Nothing, and the outcome, including any Error, is dropped
        ''' without notice.
        ''' </summary>
        Private Sub OncambioPwdOperationCompleted(ByVal arg As Object)
            If (Not (Me.cambioPwdCompletedEvent) Is Nothing) Then
                ' arg is typed Object to fit the callback delegate's signature; InvokeAsync passes
                ' an InvokeCompletedEventArgs, which this cast unwraps.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The results array, the Error, the Cancelled flag and the caller's userState are
                ' copied into the operation-specific args, and Me is passed as the sender.
                RaiseEvent cambioPwdCompleted(Me, New cambioPwdCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:FIMMGwsdl#insertDataMeteda", RequestNamespace:="urn:FIMMGwsdl", ResponseNamespace:="urn:FIMMGwsdl")>  _
        Public Function insertDataMeteda(ByVal token As String, ByVal keycartella As String, ByVal idcentro As String, ByVal descrcentro As String, ByVal xml As String) As <System.Xml.Serialization.SoapElementAttribute("return")> String
            ' Five positional parameters, in the order of the signature. The xml argument is sent
            ' as a plain encoded string, so any markup inside it reaches the service as escaped
            ' text, not as nested elements.
            Dim results() As Object = Me.Invoke("insertDataMeteda", New Object() {token, keycartella, idcentro, descrcentro, xml})
            ' Only the first returned value is read and converted to String; any further values in
            ' results are ignored.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub insertDataMetedaAsync(ByVal token As String, ByVal keycartella As String, ByVal idcentro As String, ByVal descrcentro As String, ByVal xml As String)
            ' Forwards with a Nothing userState, so a Completed handler cannot tell overlapping
            ' insertDataMeteda calls apart by their token.
            Me.insertDataMetedaAsync(token, keycartella, idcentro, descrcentro, xml, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub insertDataMetedaAsync(ByVal token As String, ByVal keycartella As String, ByVal idcentro As String, ByVal descrcentro As String, ByVal xml As String, ByVal userState As Object)
            ' The callback is cached after the first asynchronous insertDataMeteda call, as in the
            ' other operations.
            If (Me.insertDataMetedaOperationCompleted Is Nothing) Then
                Me.insertDataMetedaOperationCompleted = AddressOf Me.OninsertDataMetedaOperationCompleted
            End If
            ' The argument array must keep the same order as in the blocking insertDataMeteda,
            ' because the service reads the values by position.
            Me.InvokeAsync("insertDataMeteda", New Object() {token, keycartella, idcentro, descrcentro, xml}, Me.insertDataMetedaOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for insertDataMeteda. If no handler is attached to
        ''' insertDataMetedaCompleted, the result and any error are discarded.
        ''' </summary>
        Private Sub OninsertDataMetedaOperationCompleted(ByVal arg As Object)
            If (Not (Me.insertDataMetedaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps Results, Error, Cancelled and UserState in the operation's own args type
                ' before raising the event on the captured context.
                RaiseEvent insertDataMetedaCompleted(Me, New insertDataMetedaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:FIMMGwsdl#exportPazientiMeteda", RequestNamespace:="urn:FIMMGwsdl", ResponseNamespace:="urn:FIMMGwsdl")>  _
        Public Function exportPazientiMeteda(ByVal token As String, ByVal keycartella As String) As <System.Xml.Serialization.SoapElementAttribute("return")> String
            ' Only two parameters are sent, token and keycartella. The whole response comes back
            ' as a single string in the return element.
            Dim results() As Object = Me.Invoke("exportPazientiMeteda", New Object() {token, keycartella})
            ' The string is returned as received; this method does not parse it.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub exportPazientiMetedaAsync(ByVal token As String, ByVal keycartella As String)
            ' Nothing as userState means no per-call token appears in the
            ' exportPazientiMetedaCompleted args.
            Me.exportPazientiMetedaAsync(token, keycartella, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub exportPazientiMetedaAsync(ByVal token As String, ByVal keycartella As String, ByVal userState As Object)
            ' Lazily caches the completion delegate, so every exportPazientiMeteda call after the
            ' first reuses it.
            If (Me.exportPazientiMetedaOperationCompleted Is Nothing) Then
                Me.exportPazientiMetedaOperationCompleted = AddressOf Me.OnexportPazientiMetedaOperationCompleted
            End If
            ' Returns without waiting; the outcome arrives only through
            ' exportPazientiMetedaCompleted.
            Me.InvokeAsync("exportPazientiMeteda", New Object() {token, keycartella}, Me.exportPazientiMetedaOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises exportPazientiMetedaCompleted only when a handler exists; otherwise the completed
        ''' call leaves no trace.
        ''' </summary>
        Private Sub OnexportPazientiMetedaOperationCompleted(ByVal arg As Object)
            If (Not (Me.exportPazientiMetedaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The args object carries the raw results array; the handler is responsible for
                ' checking Error and Cancelled before reading the result.
                RaiseEvent exportPazientiMetedaCompleted(Me, New exportPazientiMetedaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:FIMMGwsdl#exportPazienteMeteda", RequestNamespace:="urn:FIMMGwsdl", ResponseNamespace:="urn:FIMMGwsdl")>  _
        Public Function exportPazienteMeteda(ByVal token As String, ByVal keycartella As String, ByVal id_paziente As String) As <System.Xml.Serialization.SoapElementAttribute("return")> String
            ' id_paziente is the third positional parameter and is passed as a string, like every
            ' argument of this service.
            Dim results() As Object = Me.Invoke("exportPazienteMeteda", New Object() {token, keycartella, id_paziente})
            ' As in the other blocking calls, the first returned value is converted to String and
            ' returned as is.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub exportPazienteMetedaAsync(ByVal token As String, ByVal keycartella As String, ByVal id_paziente As String)
            ' Forwards with a Nothing userState.
            Me.exportPazienteMetedaAsync(token, keycartella, id_paziente, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub exportPazienteMetedaAsync(ByVal token As String, ByVal keycartella As String, ByVal id_paziente As String, ByVal userState As Object)
            ' Creates the completion delegate once and keeps it for later exportPazienteMeteda
            ' calls.
            If (Me.exportPazienteMetedaOperationCompleted Is Nothing) Then
                Me.exportPazienteMetedaOperationCompleted = AddressOf Me.OnexportPazienteMetedaOperationCompleted
            End If
            ' The parameter order here must match the blocking exportPazienteMeteda.
            Me.InvokeAsync("exportPazienteMeteda", New Object() {token, keycartella, id_paziente}, Me.exportPazienteMetedaOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for exportPazienteMeteda; the event is raised only while
        ''' exportPazienteMetedaCompleted has at least one handler.
        ''' </summary>
        Private Sub OnexportPazienteMetedaOperationCompleted(ByVal arg As Object)
            If (Not (Me.exportPazienteMetedaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Forwards the four completion values to subscribers through the typed args.
                RaiseEvent exportPazienteMetedaCompleted(Me, New exportPazienteMetedaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Passes the token given to one of the Async overloads to the base class, which stops
            ' the matching pending request. Its Completed event then reports Cancelled set to
            ' True, if a handler is attached.
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing and the String.Empty reference both return False before any Uri is built.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' The System.Uri constructor throws UriFormatException for a relative or malformed
            ' string, so that case ends in an exception, not a False result.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' The host is compared as text, ignoring case, so loopback IP addresses and other
            ' names for the local machine do not match. Ports below 1024, including the default 80
            ' when none is given, are rejected.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="urn:FIMMGwsdl")>  _
    Partial Public Class comprexfolder
        
        ''' <summary>
        ''' The only member of comprexfolder. It is serialized as base64Binary, so the raw bytes
        ''' travel as Base64 text in the SOAP message and are decoded back into this array on
        ''' receipt.
        ''' </summary>
        Private dataField() As Byte
        
        ''' <summary>
        ''' The getter returns the stored array reference itself, so changes made through it affect
        ''' this object.
        ''' </summary>
        Public Property data() As <System.Xml.Serialization.SoapElementAttribute(DataType:="base64Binary")> Byte()
            Get
                Return Me.dataField
            End Get
            Set
                Me.dataField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="urn:FIMMGwsdl")>  _
    Partial Public Class medicoabilitato
        
        ''' <summary>
        ''' medicoabilitato carries three string values exactly as the service sends them. None is
        ''' parsed here, so flags and dates must be interpreted by the caller.
        ''' </summary>
        Private abilitatoField As String
        
        Private statoField As String
        
        ''' <summary>
        ''' A string, not a Date, so whatever date format the service uses is kept unchanged and
        ''' must be parsed by the caller.
        ''' </summary>
        Private datascadenzaField As String
        
        Public Property abilitato() As String
            Get
                Return Me.abilitatoField
            End Get
            Set
                Me.abilitatoField = value
            End Set
        End Property
        
        Public Property stato() As String
            Get
                Return Me.statoField
            End Get
            Set
                Me.statoField = value
            End Set
        End Property
        
        Public Property datascadenza() As String
            Get
                Return Me.datascadenzaField
            End Get
            Set
                Me.datascadenzaField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="urn:FIMMGwsdl")>  _
    Partial Public Class trasmissioneNetDesk
        
        ''' <summary>
        ''' One row of trasmissioniNetDesk. All nine members are strings, including the dates and
        ''' the three paz_ counts, so arithmetic or date comparisons need explicit parsing first.
        ''' </summary>
        Private id_medicoField As String
        
        Private data_estrazioneField As String
        
        Private versione_netdeskField As String
        
        Private statoField As String
        
        Private paz_variatiField As String
        
        ''' <summary>
        ''' Like paz_variati and paz_inviati, this holds a number as text; a missing element leaves
        ''' Nothing, not zero.
        ''' </summary>
        Private paz_estrattiField As String
        
        Private paz_inviatiField As String
        
        Private data_fineField As String
        
        ''' <summary>
        ''' Stored as the string received; this class does not check it against any set of values.
        ''' </summary>
        Private coloreField As String
        
        Public Property id_medico() As String
            Get
                Return Me.id_medicoField
            End Get
            Set
                Me.id_medicoField = value
            End Set
        End Property
        
        Public Property data_estrazione() As String
            Get
                Return Me.data_estrazioneField
            End Get
            Set
                Me.data_estrazioneField = value
            End Set
        End Property
        
        Public Property versione_netdesk() As String
            Get
                Return Me.versione_netdeskField
            End Get
            Set
                Me.versione_netdeskField = value
            End Set
        End Property
        
        Public Property stato() As String
            Get
                Return Me.statoField
            End Get
            Set
                Me.statoField = value
            End Set
        End Property
        
        Public Property paz_variati() As String
            Get
                Return Me.paz_variatiField
            End Get
            Set
                Me.paz_variatiField = value
            End Set
        End Property
        
        Public Property paz_estratti() As String
            Get
                Return Me.paz_estrattiField
            End Get
            Set
                Me.paz_estrattiField = value
            End Set
        End Property
        
        Public Property paz_inviati() As String
            Get
                Return Me.paz_inviatiField
            End Get
            Set
                Me.paz_inviatiField = value
            End Set
        End Property
        
        Public Property data_fine() As String
            Get
                Return Me.data_fineField
            End Get
            Set
                Me.data_fineField = value
            End Set
        End Property
        
        Public Property colore() As String
            Get
                Return Me.coloreField
            End Get
            Set
                Me.coloreField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="urn:FIMMGwsdl")>  _
    Partial Public Class trasmissioniNetDesk
        
        ''' <summary>
        ''' The array of rows in a trasmissioniNetDesk response. It stays Nothing when the element
        ''' is absent, so callers should check for Nothing before looping.
        ''' </summary>
        Private idTrasmissioniNetDeskField() As trasmissioneNetDesk
        
        Public Property idTrasmissioniNetDesk() As trasmissioneNetDesk()
            Get
                Return Me.idTrasmissioniNetDeskField
            End Get
            Set
                Me.idTrasmissioniNetDeskField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="urn:FIMMGwsdl")>  _
    Partial Public Class notificaNetDesk
        
        ''' <summary>
        ''' One entry in notificheNetDesk. Every member is a string, including data_notifica,
        ''' data_sql and the nuova flag, so callers parse them as needed.
        ''' </summary>
        Private id_medicoField As String
        
        Private data_notificaField As String
        
        ''' <summary>
        ''' Holds the flag as text, so comparisons are string comparisons against whatever value the
        ''' service sends.
        ''' </summary>
        Private nuovaField As String
        
        Private messaggioField As String
        
        Private tipoField As String
        
        Private noteField As String
        
        Private origineField As String
        
        Private id_pazienteField As String
        
        Private id_tiponotificaField As String
        
        ''' <summary>
        ''' Kept as a separate string from data_notifica; this class does not relate the two.
        ''' </summary>
        Private data_sqlField As String
        
        ''' <summary>
        ''' Extra message text stored next to messaggio; both are carried as received.
        ''' </summary>
        Private messaggio_detField As String
        
        Public Property id_medico() As String
            Get
                Return Me.id_medicoField
            End Get
            Set
                Me.id_medicoField = value
            End Set
        End Property
        
        Public Property data_notifica() As String
            Get
                Return Me.data_notificaField
            End Get
            Set
                Me.data_notificaField = value
            End Set
        End Property
        
        Public Property nuova() As String
            Get
                Return Me.nuovaField
            End Get
            Set
                Me.nuovaField = value
            End Set
        End Property
        
        Public Property messaggio() As String
            Get
                Return Me.messaggioField
            End Get
            Set
                Me.messaggioField = value
            End Set
        End Property
        
        Public Property tipo() As String
            Get
                Return Me.tipoField
            End Get
            Set
                Me.tipoField = value
            End Set
        End Property
        
        Public Property note() As String
            Get
                Return Me.noteField
            End Get
            Set
                Me.noteField = value
            End Set
        End Property
        
        Public Property origine() As String
            Get
                Return Me.origineField
            End Get
            Set
                Me.origineField = value
            End Set
        End Property
        
        Public Property id_paziente() As String
            Get
                Return Me.id_pazienteField
            End Get
            Set
                Me.id_pazienteField = value
            End Set
        End Property
        
        Public Property id_tiponotifica() As String
            Get
                Return Me.id_tiponotificaField
            End Get
            Set
                Me.id_tiponotificaField = value
            End Set
        End Property
        
        Public Property data_sql() As String
            Get
                Return Me.data_sqlField
            End Get
            Set
                Me.data_sqlField = value
            End Set
        End Property
        
        Public Property messaggio_det() As String
            Get
                Return Me.messaggio_detField
            End Get
            Set
                Me.messaggio_detField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="urn:FIMMGwsdl")>  _
    Partial Public Class notificheNetDesk
        
        ''' <summary>
        ''' The array of notificaNetDesk rows; Nothing when absent.
        ''' </summary>
        Private idNotificheNetDeskField() As notificaNetDesk
        
        Public Property idNotificheNetDesk() As notificaNetDesk()
            Get
                Return Me.idNotificheNetDeskField
            End Get
            Set
                Me.idNotificheNetDeskField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="urn:FIMMGwsdl")>  _
    Partial Public Class notifica
        
        ''' <summary>
        ''' A notification with sender details. Unlike notificaNetDesk, its patient is a nested
        ''' pazienteSmall object, not just an id.
        ''' </summary>
        Private id_notificaField As String
        
        Private id_utente_mittField As String
        
        Private cognome_mittField As String
        
        Private nome_mittField As String
        
        Private professione_mittField As String
        
        Private id_cartella_mittField As String
        
        Private cartella_mittField As String
        
        Private data_insField As String
        
        Private nuovaField As String
        
        ''' <summary>
        ''' The only member of notifica whose type is not String; serialization builds a full
        ''' pazienteSmall from the nested element.
        ''' </summary>
        Private pazienteField As pazienteSmall
        
        Private id_tiponotificaField As String
        
        Private descrizione_tiponotificaField As String
        
        Private tipo_messaggioField As String
        
        ''' <summary>
        ''' The message body as text; tipo_messaggio, also a string, sits alongside it and is not
        ''' interpreted here.
        ''' </summary>
        Private messaggio_notificaField As String
        
        ''' <summary>
        ''' Stored as plain text; nothing here checks that it is a well-formed URI.
        ''' </summary>
        Private link_notificaField As String
        
        Public Property id_notifica() As String
            Get
                Return Me.id_notificaField
            End Get
            Set
                Me.id_notificaField = value
            End Set
        End Property
        
        Public Property id_utente_mitt() As String
            Get
                Return Me.id_utente_mittField
            End Get
            Set
                Me.id_utente_mittField = value
            End Set
        End Property
        
        Public Property cognome_mitt() As String
            Get
                Return Me.cognome_mittField
            End Get
            Set
                Me.cognome_mittField = value
            End Set
        End Property
        
        Public Property nome_mitt() As String
            Get
                Return Me.nome_mittField
            End Get
            Set
                Me.nome_mittField = value
            End Set
        End Property
        
        Public Property professione_mitt() As String
            Get
                Return Me.professione_mittField
            End Get
            Set
                Me.professione_mittField = value
            End Set
        End Property
        
        Public Property id_cartella_mitt() As String
            Get
                Return Me.id_cartella_mittField
            End Get
            Set
                Me.id_cartella_mittField = value
            End Set
        End Property
        
        Public Property cartella_mitt() As String
            Get
                Return Me.cartella_mittField
            End Get
            Set
                Me.cartella_mittField = value
            End Set
        End Property
        
        Public Property data_ins() As String
            Get
                Return Me.data_insField
            End Get
            Set
                Me.data_insField = value
            End Set
        End Property
        
        Public Property nuova() As String
            Get
                Return Me.nuovaField
            End Get
            Set
                Me.nuovaField = value
            End Set
        End Property
        
        Public Property paziente() As pazienteSmall
            Get
                Return Me.pazienteField
            End Get
            Set
                Me.pazienteField = value
            End Set
        End Property
        
        Public Property id_tiponotifica() As String
            Get
                Return Me.id_tiponotificaField
            End Get
            Set
                Me.id_tiponotificaField = value
            End Set
        End Property
        
        Public Property descrizione_tiponotifica() As String
            Get
                Return Me.descrizione_tiponotificaField
            End Get
            Set
                Me.descrizione_tiponotificaField = value
            End Set
        End Property
        
        Public Property tipo_messaggio() As String
            Get
                Return Me.tipo_messaggioField
            End Get
            Set
                Me.tipo_messaggioField = value
            End Set
        End Property
        
        Public Property messaggio_notifica() As String
            Get
                Return Me.messaggio_notificaField
            End Get
            Set
                Me.messaggio_notificaField = value
            End Set
        End Property
        
        Public Property link_notifica() As String
            Get
                Return Me.link_notificaField
            End Get
            Set
                Me.link_notificaField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="urn:FIMMGwsdl")>  _
    Partial Public Class pazienteSmall
        
        ''' <summary>
        ''' A short patient record, used both inside notifica and in pazientiSmall arrays. All
        ''' members are strings except sesso, whose type is sesso.
        ''' </summary>
        Private id_pazienteField As String
        
        Private cfpazienteField As String
        
        Private cognomeField As String
        
        Private nomeField As String
        
        ''' <summary>
        ''' Typed as sesso rather than String, so the serializer must map the received value onto
        ''' that type.
        ''' </summary>
        Private sessoField As sesso
        
        ''' <summary>
        ''' Birth date held as text, not as Date.
        ''' </summary>
        Private datanascitaField As String
        
        Private ssnField As String
        
        Private nome_medicoField As String
        
        Private cognome_medicoField As String
        
        Private professione_medicoField As String
        
        ''' <summary>
        ''' A string whose content this class does not interpret.
        ''' </summary>
        Private smsField As String
        
        Public Property id_paziente() As String
            Get
                Return Me.id_pazienteField
            End Get
            Set
                Me.id_pazienteField = value
            End Set
        End Property
        
        Public Property cfpaziente() As String
            Get
                Return Me.cfpazienteField
            End Get
            Set
                Me.cfpazienteField = value
            End Set
        End Property
        
        Public Property cognome() As String
            Get
                Return Me.cognomeField
            End Get
            Set
                Me.cognomeField = value
            End Set
        End Property
        
        Public Property nome() As String
            Get
                Return Me.nomeField
            End Get
            Set
                Me.nomeField = value
            End Set
        End Property
        
        Public Property sesso() As sesso
            Get
                Return Me.sessoField
            End Get
            Set
                Me.sessoField = value
            End Set
        End Property
        
        Public Property datanascita() As String
            Get
                Return Me.datanascitaField
            End Get
            Set
                Me.datanascitaField = value
            End Set
        End Property
        
        Public Property ssn() As String
            Get
                Return Me.ssnField
            End Get
            Set
                Me.ssnField = value
            End Set
        End Property
        
        Public Property nome_medico() As String
            Get
                Return Me.nome_medicoField
            End Get
            Set
                Me.nome_medicoField = value
            End Set
        End Property
        
        Public Property cognome_medico() As String
            Get
                Return Me.cognome_medicoField
            End Get
            Set
                Me.cognome_medicoField = value
            End Set
        End Property
        
        Public Property professione_medico() As String
            Get
                Return Me.professione_medicoField
            End Get
            Set
                Me.professione_medicoField = value
            End Set
        End Property
        
        Public Property sms() As String
            Get
                Return Me.smsField
            End Get
            Set
                Me.smsField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="urn:FIMMGwsdl")>  _
    Partial Public Class notifiche
        
        ''' <summary>
        ''' The array of notifica entries in a notifiche response; Nothing when the service sends no
        ''' entries element.
        ''' </summary>
        Private idnotificheField() As notifica
        
        Public Property idnotifiche() As notifica()
            Get
                Return Me.idnotificheField
            End Get
            Set
                Me.idnotificheField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="urn:FIMMGwsdl")>  _
    Partial Public Class billingM
        
        ''' <summary>
        ''' One billing row. Patient fields use the paz_ prefix, and nome, cognome, professione and
        ''' cf sit alongside them without it. Every value, including tot and data, is a string.
        ''' </summary>
        Private id_medicoField As String
        
        Private id_pazienteField As String
        
        Private paz_cfField As String
        
        Private paz_cognomeField As String
        
        Private paz_nomeField As String
        
        Private paz_sessoField As String
        
        Private paz_datanascitaField As String
        
        Private paz_ssnField As String
        
        Private nomeField As String
        
        Private cognomeField As String
        
        Private professioneField As String
        
        Private cfField As String
        
        ''' <summary>
        ''' The total arrives as text, so summing rows needs an explicit numeric conversion with a
        ''' known culture.
        ''' </summary>
        Private totField As String
        
        ''' <summary>
        ''' The date is held as a string here; datoReferto, by contrast, uses a Date member also
        ''' named data.
        ''' </summary>
        Private dataField As String
        
        Public Property id_medico() As String
            Get
                Return Me.id_medicoField
            End Get
            Set
                Me.id_medicoField = value
            End Set
        End Property
        
        Public Property id_paziente() As String
            Get
                Return Me.id_pazienteField
            End Get
            Set
                Me.id_pazienteField = value
            End Set
        End Property
        
        Public Property paz_cf() As String
            Get
                Return Me.paz_cfField
            End Get
            Set
                Me.paz_cfField = value
            End Set
        End Property
        
        Public Property paz_cognome() As String
            Get
                Return Me.paz_cognomeField
            End Get
            Set
                Me.paz_cognomeField = value
            End Set
        End Property
        
        Public Property paz_nome() As String
            Get
                Return Me.paz_nomeField
            End Get
            Set
                Me.paz_nomeField = value
            End Set
        End Property
        
        Public Property paz_sesso() As String
            Get
                Return Me.paz_sessoField
            End Get
            Set
                Me.paz_sessoField = value
            End Set
        End Property
        
        Public Property paz_datanascita() As String
            Get
                Return Me.paz_datanascitaField
            End Get
            Set
                Me.paz_datanascitaField = value
            End Set
        End Property
        
        Public Property paz_ssn() As String
            Get
                Return Me.paz_ssnField
            End Get
            Set
                Me.paz_ssnField = value
            End Set
        End Property
        
        Public Property nome() As String
            Get
                Return Me.nomeField
            End Get
            Set
                Me.nomeField = value
            End Set
        End Property
        
        Public Property cognome() As String
            Get
                Return Me.cognomeField
            End Get
            Set
                Me.cognomeField = value
            End Set
        End Property
        
        Public Property professione() As String
            Get
                Return Me.professioneField
            End Get
            Set
                Me.professioneField = value
            End Set
        End Property
        
        Public Property cf() As String
            Get
                Return Me.cfField
            End Get
            Set
                Me.cfField = value
            End Set
        End Property
        
        Public Property tot() As String
            Get
                Return Me.totField
            End Get
            Set
                Me.totField = value
            End Set
        End Property
        
        Public Property data() As String
            Get
                Return Me.dataField
            End Get
            Set
                Me.dataField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="urn:FIMMGwsdl")>  _
    Partial Public Class billing
        
        ''' <summary>
        ''' The array of billingM rows; Nothing when absent.
        ''' </summary>
        Private idBillingMField() As billingM
        
        Public Property idBillingM() As billingM()
            Get
                Return Me.idBillingMField
            End Get
            Set
                Me.idBillingMField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="urn:FIMMGwsdl")>  _
    Partial Public Class datoReferto
        
        ''' <summary>
        ''' A report entry. Most members are strings, but id_referto is serialized as an XML integer
        ''' and data as an XML date.
        ''' </summary>
        Private id_refertoField As String
        
        Private id_pazienteField As String
        
        Private id_utenteField As String
        
        Private tipodocumentoField As String
        
        Private identificativoField As String
        
        Private data_documentoField As String
        
        ''' <summary>
        ''' A Date value type: when the element is absent it stays at Date.MinValue, not Nothing.
        ''' </summary>
        Private dataField As Date
        
        Private id_esitoField As String
        
        Private anamnesiField As String
        
        Private statoField As String
        
        Private proprietarioField As String
        
        ''' <summary>
        ''' Declared as String but serialized with XML type integer. This keeps integers of any
        ''' size, but the serializer still expects the text to be a valid integer.
        ''' </summary>
        Public Property id_referto() As <System.Xml.Serialization.SoapElementAttribute(DataType:="integer")> String
            Get
                Return Me.id_refertoField
            End Get
            Set
                Me.id_refertoField = value
            End Set
        End Property
        
        Public Property id_paziente() As String
            Get
                Return Me.id_pazienteField
            End Get
            Set
                Me.id_pazienteField = value
            End Set
        End Property
        
        Public Property id_utente() As String
            Get
                Return Me.id_utenteField
            End Get
            Set
                Me.id_utenteField = value
            End Set
        End Property
        
        Public Property tipodocumento() As String
            Get
                Return Me.tipodocumentoField
            End Get
            Set
                Me.tipodocumentoField = value
            End Set
        End Property
        
        Public Property identificativo() As String
            Get
                Return Me.identificativoField
            End Get
            Set
                Me.identificativoField = value
            End Set
        End Property
        
        ''' <summary>
        ''' A string, separate from the typed data member below; this class keeps both values and
        ''' does not link them.
        ''' </summary>
        Public Property data_documento() As String
            Get
                Return Me.data_documentoField
            End Get
            Set
                Me.data_documentoField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The date XML type writes only the calendar date, so any time part set here is not sent,
        ''' and a received value has its time set to midnight.
        ''' </summary>
        Public Property data() As <System.Xml.Serialization.SoapElementAttribute(DataType:="date")> Date
            Get
                Return Me.dataField
            End Get
            Set
                Me.dataField = value
            End Set
        End Property
        
        Public Property id_esito() As String
            Get
                Return Me.id_esitoField
            End Get
            Set
                Me.id_esitoField = value
            End Set
        End Property
        
        Public Property anamnesi() As String
            Get
                Return Me.anamnesiField
            End Get
            Set
                Me.anamnesiField = value
            End Set
        End Property
        
        Public Property stato() As String
            Get
                Return Me.statoField
            End Get
            Set
                Me.statoField = value
            End Set
        End Property
        
        Public Property proprietario() As String
            Get
                Return Me.proprietarioField
            End Get
            Set
                Me.proprietarioField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="urn:FIMMGwsdl")>  _
    Partial Public Class elenco_referti
        
        ''' <summary>
        ''' The array of datoReferto entries; Nothing when no entries arrive.
        ''' </summary>
        Private idelencoRefertoField() As datoReferto
        
        Public Property idelencoReferto() As datoReferto()
            Get
                Return Me.idelencoRefertoField
            End Get
            Set
                Me.idelencoRefertoField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="urn:FIMMGwsdl")>  _
    Partial Public Class statusPaziente
        
        ''' <summary>
        ''' status is free text, while the two times are Date values that default to Date.MinValue
        ''' when absent.
        ''' </summary>
        Private statusField As String
        
        Private init_timeField As Date
        
        Private finish_timeField As Date
        
        Public Property status() As String
            Get
                Return Me.statusField
            End Get
            Set
                Me.statusField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Serialized as XML date, so only the day survives the round trip, despite the member's
        ''' name. For example, a start at 14:30 arrives as midnight of the same day.
        ''' </summary>
        Public Property init_time() As <System.Xml.Serialization.SoapElementAttribute(DataType:="date")> Date
            Get
                Return Me.init_timeField
            End Get
            Set
                Me.init_timeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Same date-only serialization as init_time, so comparing the two cannot show a gap of
        ''' less than one day.
        ''' </summary>
        Public Property finish_time() As <System.Xml.Serialization.SoapElementAttribute(DataType:="date")> Date
            Get
                Return Me.finish_timeField
            End Get
            Set
                Me.finish_timeField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="urn:FIMMGwsdl")>  _
    Partial Public Class pazientiSmall
        
        ''' <summary>
        ''' The array of pazienteSmall records; Nothing when absent.
        ''' </summary>
        Private idpazientiSmallField() As pazienteSmall
        
        Public Property idpazientiSmall() As pazienteSmall()
            Get
                Return Me.idpazientiSmallField
            End Get
            Set
                Me.idpazientiSmallField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="urn:FIMMGwsdl")>  _
    Partial Public Class pazienti
        
        ''' <summary>
        ''' Holds an array of paziente objects, a separate type from pazienteSmall; like the other
        ''' wrappers, it stays Nothing when the element is missing.
        ''' </summary>
        Private idpazientiField() As paziente
        
        Public Property idpazienti() As paziente()
            Get
                Return Me.idpazientiField
            End Get
            Set
                Me.idpazientiField = value
            End Set
        End Property
    End Class
End Namespace
