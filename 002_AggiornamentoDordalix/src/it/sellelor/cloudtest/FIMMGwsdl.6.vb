' Implements a client for a SOAP RPC web service in the urn:FIMMGwsdl namespace, as a partial
' proxy class built on SoapHttpClientProtocol. Remote operations here appear as a trio: a blocking
' function that hands its arguments in declaration order to Invoke and casts the first result
' slot, a short Async overload that forwards with a Nothing user state, and a full Async overload
' that binds a completion callback once and calls InvokeAsync. When an asynchronous request ends,
' the base class calls the private On…OperationCompleted handler, which wraps the raw results,
' error, cancel flag and user state in an operation-specific event-args object and raises the
' matching Completed event. Callback fields and events belong to the instance, so every
' asynchronous call of one operation on the same proxy shares them.
Option Strict Off
Option Explicit On

Imports System
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace it.sellelor.cloudtest
    
    Partial Public Class FIMMGwsdl
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Completion callback that InvokeAsync receives for elenco_RefertiPaziente. The parameter
        ''' is typed Object because InvokeAsync takes a SendOrPostCallback, which carries its
        ''' payload as Object.
        ''' </summary>
        Private Sub Onelenco_RefertiPazienteOperationCompleted(ByVal arg As Object)
            ' Tests the event's hidden backing field, which is Nothing while no handler is
            ' attached; in that case the outcome, including any Error, is dropped without notice.
            If (Not (Me.elenco_RefertiPazienteCompletedEvent) Is Nothing) Then
                ' The cast relies on the base class passing an InvokeCompletedEventArgs here; any
                ' other object would raise InvalidCastException.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState pass through unchanged; the userState
                ' given to the Async overload returns here, so a subscriber can tell overlapping
                ' calls apart.
                RaiseEvent elenco_RefertiPazienteCompleted(Me, New elenco_RefertiPazienteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:FIMMGwsdl#elenco_RefertiMedico", RequestNamespace:="urn:FIMMGwsdl", ResponseNamespace:="urn:FIMMGwsdl")>  _
        Public Function elenco_RefertiMedico(ByVal token As String, ByVal keycartella As String, <System.Xml.Serialization.SoapElementAttribute(DataType:="integer")> ByVal id_tipodocumento As String) As <System.Xml.Serialization.SoapElementAttribute("return")> elenco_referti
            ' Invoke matches the array to the method's parameters by position, so the order must
            ' stay token, keycartella, id_tipodocumento. It also looks up the method metadata by
            ' the string, which must therefore equal the name of a method in this class that
            ' carries the SOAP attribute. id_tipodocumento is held as a String but is typed
            ' xsd:integer on the wire.
            Dim results() As Object = Me.Invoke("elenco_RefertiMedico", New Object() {token, keycartella, id_tipodocumento})
            ' results(0) is the return value; with no ByRef parameters there are no further slots.
            ' A SOAP fault is raised as a SoapException inside Invoke before this line, and a nil
            ' return casts to Nothing.
            Return CType(results(0),elenco_referti)
        End Function
        
        '''<remarks/>
        Public Overloads Sub elenco_RefertiMedicoAsync(ByVal token As String, ByVal keycartella As String, ByVal id_tipodocumento As String)
            ' Passing Nothing as the user state means completions of overlapping calls carry no
            ' state to tell them apart.
            Me.elenco_RefertiMedicoAsync(token, keycartella, id_tipodocumento, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub elenco_RefertiMedicoAsync(ByVal token As String, ByVal keycartella As String, ByVal id_tipodocumento As String, ByVal userState As Object)
            ' The callback delegate is created on first asynchronous use and reused afterwards,
            ' which spares an allocation on each call.
            If (Me.elenco_RefertiMedicoOperationCompleted Is Nothing) Then
                Me.elenco_RefertiMedicoOperationCompleted = AddressOf Me.Onelenco_RefertiMedicoOperationCompleted
            End If
            ' InvokeAsync returns at once. The request runs in the background, and the callback is
            ' posted through the synchronization context in place when the call starts, for
            ' example the UI thread of a Windows Forms app.
            Me.InvokeAsync("elenco_RefertiMedico", New Object() {token, keycartella, id_tipodocumento}, Me.elenco_RefertiMedicoOperationCompleted, userState)
        End Sub
        
        Private Sub Onelenco_RefertiMedicoOperationCompleted(ByVal arg As Object)
            ' A handler attached only after the response has arrived never sees it, so subscribe
            ' to elenco_RefertiMedicoCompleted before calling the Async overload.
            If (Not (Me.elenco_RefertiMedicoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' When Error is set or Cancelled is True, the Results array may hold nothing
                ' usable, so subscribers should check those flags first.
                RaiseEvent elenco_RefertiMedicoCompleted(Me, New elenco_RefertiMedicoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:FIMMGwsdl#elenco_RefertiMediciGruppo", RequestNamespace:="urn:FIMMGwsdl", ResponseNamespace:="urn:FIMMGwsdl")>  _
        Public Function elenco_RefertiMediciGruppo(ByVal token As String, ByVal keycartella As String, ByVal solomiei As String) As <System.Xml.Serialization.SoapElementAttribute("return")> billing
            ' Sends token, keycartella and solomiei in that order, all as plain strings with no
            ' DataType override, unlike elenco_RefertiMedico.
            Dim results() As Object = Me.Invoke("elenco_RefertiMediciGruppo", New Object() {token, keycartella, solomiei})
            ' The response is deserialized into a billing object; a mismatch between the declared
            ' return type and the slot content would fail here with InvalidCastException.
            Return CType(results(0),billing)
        End Function
        
        '''<remarks/>
        Public Overloads Sub elenco_RefertiMediciGruppoAsync(ByVal token As String, ByVal keycartella As String, ByVal solomiei As String)
            ' Convenience overload that adds a Nothing user state.
            Me.elenco_RefertiMediciGruppoAsync(token, keycartella, solomiei, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub elenco_RefertiMediciGruppoAsync(ByVal token As String, ByVal keycartella As String, ByVal solomiei As String, ByVal userState As Object)
            ' Same lazy binding as the other operations, but with its own field, so each
            ' operation's callback is independent of the others.
            If (Me.elenco_RefertiMediciGruppoOperationCompleted Is Nothing) Then
                Me.elenco_RefertiMediciGruppoOperationCompleted = AddressOf Me.Onelenco_RefertiMediciGruppoOperationCompleted
            End If
            ' The argument array must mirror the synchronous elenco_RefertiMediciGruppo exactly,
            ' because both paths resolve the same method metadata by name.
            Me.InvokeAsync("elenco_RefertiMediciGruppo", New Object() {token, keycartella, solomiei}, Me.elenco_RefertiMediciGruppoOperationCompleted, userState)
        End Sub
        
        Private Sub Onelenco_RefertiMediciGruppoOperationCompleted(ByVal arg As Object)
            ' Raises nothing when no handler is subscribed; the response is still downloaded and
            ' parsed before being discarded.
            If (Not (Me.elenco_RefertiMediciGruppoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent elenco_RefertiMediciGruppoCompleted(Me, New elenco_RefertiMediciGruppoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:FIMMGwsdl#invia_Email", RequestNamespace:="urn:FIMMGwsdl", ResponseNamespace:="urn:FIMMGwsdl")>  _
        Public Function invia_Email(ByVal token As String, ByVal keycartella As String, ByVal id_paziente As String) As <System.Xml.Serialization.SoapElementAttribute("return")> String
            ' Three string arguments; the SOAP action header sent is the one in the attribute
            ' above, not the string passed to Invoke.
            Dim results() As Object = Me.Invoke("invia_Email", New Object() {token, keycartella, id_paziente})
            ' The server's return is read as a String; a nil response yields Nothing rather than
            ' an empty string.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub invia_EmailAsync(ByVal token As String, ByVal keycartella As String, ByVal id_paziente As String)
            ' Forwards to the full overload so that both paths share the same callback setup.
            Me.invia_EmailAsync(token, keycartella, id_paziente, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub invia_EmailAsync(ByVal token As String, ByVal keycartella As String, ByVal id_paziente As String, ByVal userState As Object)
            ' Only the first call binds the delegate; later calls see a non-Nothing field and
            ' reuse it.
            If (Me.invia_EmailOperationCompleted Is Nothing) Then
                Me.invia_EmailOperationCompleted = AddressOf Me.Oninvia_EmailOperationCompleted
            End If
            ' userState is kept by the base class until completion and handed back unchanged in
            ' the event arguments.
            Me.InvokeAsync("invia_Email", New Object() {token, keycartella, id_paziente}, Me.invia_EmailOperationCompleted, userState)
        End Sub
        
        Private Sub Oninvia_EmailOperationCompleted(ByVal arg As Object)
            ' Runs on the context captured when InvokeAsync started, so subscribers can update UI
            ' state directly when the call began on a UI thread.
            If (Not (Me.invia_EmailCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent invia_EmailCompleted(Me, New invia_EmailCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:FIMMGwsdl#invia_EmailImplea", RequestNamespace:="urn:FIMMGwsdl", ResponseNamespace:="urn:FIMMGwsdl")>  _
        Public Function invia_EmailImplea(ByVal token As String, ByVal keycartella As String, ByVal id_paziente As String, ByVal id_esito As String) As <System.Xml.Serialization.SoapElementAttribute("return")> String
            ' Same arguments as invia_Email plus id_esito, appended last; the positional order
            ' must match the parameter list.
            Dim results() As Object = Me.Invoke("invia_EmailImplea", New Object() {token, keycartella, id_paziente, id_esito})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub invia_EmailImpleaAsync(ByVal token As String, ByVal keycartella As String, ByVal id_paziente As String, ByVal id_esito As String)
            ' The user state defaults to Nothing, exactly as in the other short overloads.
            Me.invia_EmailImpleaAsync(token, keycartella, id_paziente, id_esito, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub invia_EmailImpleaAsync(ByVal token As String, ByVal keycartella As String, ByVal id_paziente As String, ByVal id_esito As String, ByVal userState As Object)
            ' The field check keeps one delegate instance per proxy for this operation.
            If (Me.invia_EmailImpleaOperationCompleted Is Nothing) Then
                Me.invia_EmailImpleaOperationCompleted = AddressOf Me.Oninvia_EmailImpleaOperationCompleted
            End If
            ' The four-element array is rebuilt on each call, so the values are read at call time,
            ' not at completion time.
            Me.InvokeAsync("invia_EmailImplea", New Object() {token, keycartella, id_paziente, id_esito}, Me.invia_EmailImpleaOperationCompleted, userState)
        End Sub
        
        Private Sub Oninvia_EmailImpleaOperationCompleted(ByVal arg As Object)
            If (Not (Me.invia_EmailImpleaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent invia_EmailImpleaCompleted(Me, New invia_EmailImpleaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:FIMMGwsdl#salvaOutImplea", RequestNamespace:="urn:FIMMGwsdl", ResponseNamespace:="urn:FIMMGwsdl")>  _
        Public Function salvaOutImplea(ByVal token As String, ByVal keycartella As String, ByVal id_paziente As String, ByVal id_esito As String) As <System.Xml.Serialization.SoapElementAttribute("return")> String
            ' Same parameter shape as invia_EmailImplea but targets the salvaOutImplea action; the
            ' returned String is passed through without inspection.
            Dim results() As Object = Me.Invoke("salvaOutImplea", New Object() {token, keycartella, id_paziente, id_esito})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub salvaOutImpleaAsync(ByVal token As String, ByVal keycartella As String, ByVal id_paziente As String, ByVal id_esito As String)
            Me.salvaOutImpleaAsync(token, keycartella, id_paziente, id_esito, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub salvaOutImpleaAsync(ByVal token As String, ByVal keycartella As String, ByVal id_paziente As String, ByVal id_esito As String, ByVal userState As Object)
            ' Lazily binds OnsalvaOutImpleaOperationCompleted the first time an asynchronous
            ' salvaOutImplea call is made.
            If (Me.salvaOutImpleaOperationCompleted Is Nothing) Then
                Me.salvaOutImpleaOperationCompleted = AddressOf Me.OnsalvaOutImpleaOperationCompleted
            End If
            Me.InvokeAsync("salvaOutImplea", New Object() {token, keycartella, id_paziente, id_esito}, Me.salvaOutImpleaOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Wraps the outcome in salvaOutImpleaCompletedEventArgs; the event fires once per
        ''' completed InvokeAsync, whether it succeeded, failed or was cancelled.
        ''' </summary>
        Private Sub OnsalvaOutImpleaOperationCompleted(ByVal arg As Object)
            If (Not (Me.salvaOutImpleaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent salvaOutImpleaCompleted(Me, New salvaOutImpleaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:FIMMGwsdl#lettura_RefertoPaziente", RequestNamespace:="urn:FIMMGwsdl", ResponseNamespace:="urn:FIMMGwsdl")>  _
        Public Function lettura_RefertoPaziente(ByVal token As String, ByVal keycartella As String, ByVal id_paziente As String, <System.Xml.Serialization.SoapElementAttribute(DataType:="integer")> ByVal id_referto As String) As <System.Xml.Serialization.SoapElementAttribute("return", DataType:="base64Binary")> Byte()
            ' id_referto is a String serialized as xsd:integer, and the response element is
            ' declared base64Binary.
            Dim results() As Object = Me.Invoke("lettura_RefertoPaziente", New Object() {token, keycartella, id_paziente, id_referto})
            ' The serializer decodes the base64 text into this Byte array, so the whole payload is
            ' held in memory at once; a nil response gives Nothing, not an empty array.
            Return CType(results(0),Byte())
        End Function
        
        '''<remarks/>
        Public Overloads Sub lettura_RefertoPazienteAsync(ByVal token As String, ByVal keycartella As String, ByVal id_paziente As String, ByVal id_referto As String)
            Me.lettura_RefertoPazienteAsync(token, keycartella, id_paziente, id_referto, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub lettura_RefertoPazienteAsync(ByVal token As String, ByVal keycartella As String, ByVal id_paziente As String, ByVal id_referto As String, ByVal userState As Object)
            ' Binds the callback once per proxy instance; the same delegate serves every later
            ' lettura_RefertoPaziente async call.
            If (Me.lettura_RefertoPazienteOperationCompleted Is Nothing) Then
                Me.lettura_RefertoPazienteOperationCompleted = AddressOf Me.Onlettura_RefertoPazienteOperationCompleted
            End If
            Me.InvokeAsync("lettura_RefertoPaziente", New Object() {token, keycartella, id_paziente, id_referto}, Me.lettura_RefertoPazienteOperationCompleted, userState)
        End Sub
        
        Private Sub Onlettura_RefertoPazienteOperationCompleted(ByVal arg As Object)
            If (Not (Me.lettura_RefertoPazienteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Byte array travels inside Results; the event args class receives it
                ' unchanged.
                RaiseEvent lettura_RefertoPazienteCompleted(Me, New lettura_RefertoPazienteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:FIMMGwsdl#lettura_DatiRefertoPaziente", RequestNamespace:="urn:FIMMGwsdl", ResponseNamespace:="urn:FIMMGwsdl")>  _
        Public Function lettura_DatiRefertoPaziente(ByVal token As String, ByVal keycartella As String, ByVal id_paziente As String, <System.Xml.Serialization.SoapElementAttribute(DataType:="integer")> ByVal id_referto As String) As <System.Xml.Serialization.SoapElementAttribute("return")> String
            ' Takes the same inputs as lettura_RefertoPaziente, with id_referto again typed
            ' xsd:integer, but the result is read as a String instead of binary.
            Dim results() As Object = Me.Invoke("lettura_DatiRefertoPaziente", New Object() {token, keycartella, id_paziente, id_referto})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub lettura_DatiRefertoPazienteAsync(ByVal token As String, ByVal keycartella As String, ByVal id_paziente As String, ByVal id_referto As String)
            Me.lettura_DatiRefertoPazienteAsync(token, keycartella, id_paziente, id_referto, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub lettura_DatiRefertoPazienteAsync(ByVal token As String, ByVal keycartella As String, ByVal id_paziente As String, ByVal id_referto As String, ByVal userState As Object)
            If (Me.lettura_DatiRefertoPazienteOperationCompleted Is Nothing) Then
                Me.lettura_DatiRefertoPazienteOperationCompleted = AddressOf Me.Onlettura_DatiRefertoPazienteOperationCompleted
            End If
            ' Uses the same method name string as the synchronous call so that both resolve
            ' identical metadata.
            Me.InvokeAsync("lettura_DatiRefertoPaziente", New Object() {token, keycartella, id_paziente, id_referto}, Me.lettura_DatiRefertoPazienteOperationCompleted, userState)
        End Sub
        
        Private Sub Onlettura_DatiRefertoPazienteOperationCompleted(ByVal arg As Object)
            ' No subscriber means the result is discarded; errors are not rethrown on this path.
            If (Not (Me.lettura_DatiRefertoPazienteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent lettura_DatiRefertoPazienteCompleted(Me, New lettura_DatiRefertoPazienteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:FIMMGwsdl#read_notifiche", RequestNamespace:="urn:FIMMGwsdl", ResponseNamespace:="urn:FIMMGwsdl")>  _
        Public Function read_notifiche(ByVal token As String, ByVal keycartella As String, ByVal id_utente As String) As <System.Xml.Serialization.SoapElementAttribute("return")> notifiche
            ' Sends id_utente as the third argument; the response is deserialized into a notifiche
            ' object.
            Dim results() As Object = Me.Invoke("read_notifiche", New Object() {token, keycartella, id_utente})
            Return CType(results(0),notifiche)
        End Function
        
        '''<remarks/>
        Public Overloads Sub read_notificheAsync(ByVal token As String, ByVal keycartella As String, ByVal id_utente As String)
            ' Short form with a Nothing user state.
            Me.read_notificheAsync(token, keycartella, id_utente, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub read_notificheAsync(ByVal token As String, ByVal keycartella As String, ByVal id_utente As String, ByVal userState As Object)
            If (Me.read_notificheOperationCompleted Is Nothing) Then
                Me.read_notificheOperationCompleted = AddressOf Me.Onread_notificheOperationCompleted
            End If
            ' Queued in the background; completion is reported only through
            ' read_notificheCompleted.
            Me.InvokeAsync("read_notifiche", New Object() {token, keycartella, id_utente}, Me.read_notificheOperationCompleted, userState)
        End Sub
        
        Private Sub Onread_notificheOperationCompleted(ByVal arg As Object)
            If (Not (Me.read_notificheCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent read_notificheCompleted(Me, New read_notificheCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:FIMMGwsdl#getNumeroNuoveNotifiche", RequestNamespace:="urn:FIMMGwsdl", ResponseNamespace:="urn:FIMMGwsdl")>  _
        Public Function getNumeroNuoveNotifiche(ByVal token As String, ByVal keycartella As String) As <System.Xml.Serialization.SoapElementAttribute("return")> String
            ' Takes only token and keycartella; the result is returned as the raw String the
            ' service sends.
            Dim results() As Object = Me.Invoke("getNumeroNuoveNotifiche", New Object() {token, keycartella})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getNumeroNuoveNotificheAsync(ByVal token As String, ByVal keycartella As String)
            Me.getNumeroNuoveNotificheAsync(token, keycartella, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getNumeroNuoveNotificheAsync(ByVal token As String, ByVal keycartella As String, ByVal userState As Object)
            If (Me.getNumeroNuoveNotificheOperationCompleted Is Nothing) Then
                Me.getNumeroNuoveNotificheOperationCompleted = AddressOf Me.OngetNumeroNuoveNotificheOperationCompleted
            End If
            ' Two-element argument array, matching the two parameters of the synchronous method.
            Me.InvokeAsync("getNumeroNuoveNotifiche", New Object() {token, keycartella}, Me.getNumeroNuoveNotificheOperationCompleted, userState)
        End Sub
        
        Private Sub OngetNumeroNuoveNotificheOperationCompleted(ByVal arg As Object)
            ' Skips the event when nobody listens; the cast and event raise happen only when a
            ' subscriber exists.
            If (Not (Me.getNumeroNuoveNotificheCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getNumeroNuoveNotificheCompleted(Me, New getNumeroNuoveNotificheCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:FIMMGwsdl#getNuoveNotifiche", RequestNamespace:="urn:FIMMGwsdl", ResponseNamespace:="urn:FIMMGwsdl")>  _
        Public Function getNuoveNotificheNetDesk(ByVal token As String, ByVal keycartella As String) As <System.Xml.Serialization.SoapElementAttribute("return")> notificheNetDesk
            ' The SOAP action header comes from the attribute above,
            ' urn:FIMMGwsdl#getNuoveNotifiche, while Invoke receives this method's own name, which
            ' it uses to find the metadata and which also names the RPC request element by
            ' default; renaming either one changes what is sent or breaks the lookup.
            Dim results() As Object = Me.Invoke("getNuoveNotificheNetDesk", New Object() {token, keycartella})
            ' The response is deserialized into notificheNetDesk.
            Return CType(results(0),notificheNetDesk)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getNuoveNotificheNetDeskAsync(ByVal token As String, ByVal keycartella As String)
            Me.getNuoveNotificheNetDeskAsync(token, keycartella, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getNuoveNotificheNetDeskAsync(ByVal token As String, ByVal keycartella As String, ByVal userState As Object)
            If (Me.getNuoveNotificheNetDeskOperationCompleted Is Nothing) Then
                Me.getNuoveNotificheNetDeskOperationCompleted = AddressOf Me.OngetNuoveNotificheNetDeskOperationCompleted
            End If
            ' The string passed here must also read getNuoveNotificheNetDesk, since InvokeAsync
            ' finds the method by the same name as the synchronous call.
            Me.InvokeAsync("getNuoveNotificheNetDesk", New Object() {token, keycartella}, Me.getNuoveNotificheNetDeskOperationCompleted, userState)
        End Sub
        
        Private Sub OngetNuoveNotificheNetDeskOperationCompleted(ByVal arg As Object)
            If (Not (Me.getNuoveNotificheNetDeskCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are wrapped in
                ' getNuoveNotificheNetDeskCompletedEventArgs for subscribers.
                RaiseEvent getNuoveNotificheNetDeskCompleted(Me, New getNuoveNotificheNetDeskCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:FIMMGwsdl#getNuoveTrasmissioniNetDesk", RequestNamespace:="urn:FIMMGwsdl", ResponseNamespace:="urn:FIMMGwsdl")>  _
        Public Function getNuoveTrasmissioniNetDesk(ByVal token As String, ByVal keycartella As String) As <System.Xml.Serialization.SoapElementAttribute("return")> trasmissioniNetDesk
            ' Two string arguments; the result is cast to trasmissioniNetDesk, and a nil response
            ' yields Nothing.
            Dim results() As Object = Me.Invoke("getNuoveTrasmissioniNetDesk", New Object() {token, keycartella})
            Return CType(results(0),trasmissioniNetDesk)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getNuoveTrasmissioniNetDeskAsync(ByVal token As String, ByVal keycartella As String)
            Me.getNuoveTrasmissioniNetDeskAsync(token, keycartella, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getNuoveTrasmissioniNetDeskAsync(ByVal token As String, ByVal keycartella As String, ByVal userState As Object)
            ' Binds the completion delegate only once per instance.
            If (Me.getNuoveTrasmissioniNetDeskOperationCompleted Is Nothing) Then
                Me.getNuoveTrasmissioniNetDeskOperationCompleted = AddressOf Me.OngetNuoveTrasmissioniNetDeskOperationCompleted
            End If
            Me.InvokeAsync("getNuoveTrasmissioniNetDesk", New Object() {token, keycartella}, Me.getNuoveTrasmissioniNetDeskOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Callback for getNuoveTrasmissioniNetDesk; it raises its event only when a handler is
        ''' attached.
        ''' </summary>
        Private Sub OngetNuoveTrasmissioniNetDeskOperationCompleted(ByVal arg As Object)
            If (Not (Me.getNuoveTrasmissioniNetDeskCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getNuoveTrasmissioniNetDeskCompleted(Me, New getNuoveTrasmissioniNetDeskCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:FIMMGwsdl#delete_record", RequestNamespace:="urn:FIMMGwsdl", ResponseNamespace:="urn:FIMMGwsdl")>  _
        Public Function delete_record(ByVal token As String, ByVal keycartella As String, ByVal id_paziente As String, ByVal nome_tabella As String, ByVal [record] As String) As <System.Xml.Serialization.SoapElementAttribute("return")> String
            ' Five arguments in fixed order: token, keycartella, id_paziente, nome_tabella,
            ' record. The brackets only mark record as an escaped identifier and do not change the
            ' serialized name.
            Dim results() As Object = Me.Invoke("delete_record", New Object() {token, keycartella, id_paziente, nome_tabella, [record]})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub delete_recordAsync(ByVal token As String, ByVal keycartella As String, ByVal id_paziente As String, ByVal nome_tabella As String, ByVal [record] As String)
            ' Appends a Nothing user state and forwards all five arguments unchanged.
            Me.delete_recordAsync(token, keycartella, id_paziente, nome_tabella, [record], Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub delete_recordAsync(ByVal token As String, ByVal keycartella As String, ByVal id_paziente As String, ByVal nome_tabella As String, ByVal [record] As String, ByVal userState As Object)
            If (Me.delete_recordOperationCompleted Is Nothing) Then
                Me.delete_recordOperationCompleted = AddressOf Me.Ondelete_recordOperationCompleted
            End If
            ' The array must list the same five values in the same order as the synchronous call.
            Me.InvokeAsync("delete_record", New Object() {token, keycartella, id_paziente, nome_tabella, [record]}, Me.delete_recordOperationCompleted, userState)
        End Sub
        
        Private Sub Ondelete_recordOperationCompleted(ByVal arg As Object)
            If (Not (Me.delete_recordCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The String the server returned reaches subscribers inside Results; an Error here
                ' means the call did not complete normally.
                RaiseEvent delete_recordCompleted(Me, New delete_recordCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:FIMMGwsdl#check_medicoabilitato", RequestNamespace:="urn:FIMMGwsdl", ResponseNamespace:="urn:FIMMGwsdl")>  _
        Public Function check_medicoabilitato(ByVal token As String, ByVal keycartella As String) As <System.Xml.Serialization.SoapElementAttribute("return")> medicoabilitato
            ' Only token and keycartella are sent; the reply is deserialized into a
            ' medicoabilitato object.
            Dim results() As Object = Me.Invoke("check_medicoabilitato", New Object() {token, keycartella})
            Return CType(results(0),medicoabilitato)
        End Function
        
        '''<remarks/>
        Public Overloads Sub check_medicoabilitatoAsync(ByVal token As String, ByVal keycartella As String)
            Me.check_medicoabilitatoAsync(token, keycartella, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub check_medicoabilitatoAsync(ByVal token As String, ByVal keycartella As String, ByVal userState As Object)
            ' The first asynchronous call creates the delegate, and later ones reuse it.
            If (Me.check_medicoabilitatoOperationCompleted Is Nothing) Then
                Me.check_medicoabilitatoOperationCompleted = AddressOf Me.Oncheck_medicoabilitatoOperationCompleted
            End If
            Me.InvokeAsync("check_medicoabilitato", New Object() {token, keycartella}, Me.check_medicoabilitatoOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Last completion callback in the class; like the others, it wraps the raw outcome and
        ''' raises check_medicoabilitatoCompleted only when a subscriber is present.
        ''' </summary>
        Private Sub Oncheck_medicoabilitatoOperationCompleted(ByVal arg As Object)
            If (Not (Me.check_medicoabilitatoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent check_medicoabilitatoCompleted(Me, New check_medicoabilitatoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
    End Class
    
End Namespace
