' Client-side proxy for a SOAP RPC service in the urn:FIMMGwsdl namespace, built on
' SoapHttpClientProtocol. Each remote operation has a blocking function that packs its arguments
' into an object array, calls Invoke with the operation name and casts the first result. Each also
' has a pair of async overloads that call InvokeAsync. Async completions pass through a private
' handler per operation, held in a delegate field created on first use, which wraps the generic
' InvokeCompletedEventArgs in a typed args object and raises the matching Completed event. The
' order of each argument array must match the method signature, because Invoke serializes the
' entries by position.
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace it.sellelor.cloudtest
    
    Partial Public Class FIMMGwsdl
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        '''<remarks/>
        Public Event write_esenzioneCompleted As write_esenzioneCompletedEventHandler
        
        '''<remarks/>
        Public Event write_allergiaCompleted As write_allergiaCompletedEventHandler
        
        '''<remarks/>
        Public Event write_stiledivitaCompleted As write_stiledivitaCompletedEventHandler
        
        '''<remarks/>
        Public Event write_ricoveroCompleted As write_ricoveroCompletedEventHandler
        
        '''<remarks/>
        Public Event write_prescrizioneCompleted As write_prescrizioneCompletedEventHandler
        
        '''<remarks/>
        Public Event write_farmacoCompleted As write_farmacoCompletedEventHandler
        
        '''<remarks/>
        Public Event write_vaccinazioneCompleted As write_vaccinazioneCompletedEventHandler
        
        '''<remarks/>
        Public Event write_certificatoCompleted As write_certificatoCompletedEventHandler
        
        '''<remarks/>
        Public Event write_monitoraggioCompleted As write_monitoraggioCompletedEventHandler
        
        '''<remarks/>
        Public Event write_esitoCompleted As write_esitoCompletedEventHandler
        
        '''<remarks/>
        Public Event write_esito_refertiCompleted As write_esito_refertiCompletedEventHandler
        
        '''<remarks/>
        Public Event write_patologiaCompleted As write_patologiaCompletedEventHandler
        
        '''<remarks/>
        Public Event write_diarioCompleted As write_diarioCompletedEventHandler
        
        '''<remarks/>
        Public Event write_scadenziarioCompleted As write_scadenziarioCompletedEventHandler
        
        '''<remarks/>
        Public Event invio_RefertoPazienteCompleted As invio_RefertoPazienteCompletedEventHandler
        
        '''<remarks/>
        Public Event invio_DatiRefertoCompleted As invio_DatiRefertoCompletedEventHandler
        
        '''<remarks/>
        Public Event elenco_RefertiPazienteCompleted As elenco_RefertiPazienteCompletedEventHandler
        
        '''<remarks/>
        Public Event elenco_RefertiMedicoCompleted As elenco_RefertiMedicoCompletedEventHandler
        
        '''<remarks/>
        Public Event elenco_RefertiMediciGruppoCompleted As elenco_RefertiMediciGruppoCompletedEventHandler
        
        '''<remarks/>
        Public Event invia_EmailCompleted As invia_EmailCompletedEventHandler
        
        '''<remarks/>
        Public Event invia_EmailImpleaCompleted As invia_EmailImpleaCompletedEventHandler
        
        '''<remarks/>
        Public Event salvaOutImpleaCompleted As salvaOutImpleaCompletedEventHandler
        
        '''<remarks/>
        Public Event lettura_RefertoPazienteCompleted As lettura_RefertoPazienteCompletedEventHandler
        
        '''<remarks/>
        Public Event lettura_DatiRefertoPazienteCompleted As lettura_DatiRefertoPazienteCompletedEventHandler
        
        '''<remarks/>
        Public Event read_notificheCompleted As read_notificheCompletedEventHandler
        
        '''<remarks/>
        Public Event getNumeroNuoveNotificheCompleted As getNumeroNuoveNotificheCompletedEventHandler
        
        '''<remarks/>
        Public Event getNuoveNotificheNetDeskCompleted As getNuoveNotificheNetDeskCompletedEventHandler
        
        '''<remarks/>
        Public Event getNuoveTrasmissioniNetDeskCompleted As getNuoveTrasmissioniNetDeskCompletedEventHandler
        
        '''<remarks/>
        Public Event delete_recordCompleted As delete_recordCompletedEventHandler
        
        '''<remarks/>
        Public Event check_medicoabilitatoCompleted As check_medicoabilitatoCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:FIMMGwsdl#expressfolder", RequestNamespace:="urn:FIMMGwsdl", ResponseNamespace:="urn:FIMMGwsdl")>  _
        Public Function expressfolder(ByVal token As String, ByVal keycartella As String, ByVal data As comprexfolder) As <System.Xml.Serialization.SoapElementAttribute("return")> String
            ' Invoke finds the method carrying this operation name and serializes the three values
            ' in the order given. A transport error or SOAP fault comes out here as an exception,
            ' not as a return value.
            Dim results() As Object = Me.Invoke("expressfolder", New Object() {token, keycartella, data})
            ' The value mapped to the "return" part sits at index 0. A Nothing from the server
            ' gives Nothing, and a value of another type makes the cast throw.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub expressfolderAsync(ByVal token As String, ByVal keycartella As String, ByVal data As comprexfolder)
            ' Passes a Nothing userState, so completion handlers get Nothing in UserState and
            ' cannot use it to tell overlapping calls apart.
            Me.expressfolderAsync(token, keycartella, data, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub expressfolderAsync(ByVal token As String, ByVal keycartella As String, ByVal data As comprexfolder, ByVal userState As Object)
            ' The callback delegate is built on the first async call and reused for every later
            ' expressfolder call on this proxy instance.
            If (Me.expressfolderOperationCompleted Is Nothing) Then
                Me.expressfolderOperationCompleted = AddressOf Me.OnexpressfolderOperationCompleted
            End If
            ' Returns at once. The result arrives only through OnexpressfolderOperationCompleted,
            ' and userState is carried through unchanged so the caller can match the completion to
            ' this call.
            Me.InvokeAsync("expressfolder", New Object() {token, keycartella, data}, Me.expressfolderOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' arg is the completion object that InvokeAsync passes back. This is the only place where
        ''' the generic results become the typed expressfolder event.
        ''' </summary>
        Private Sub OnexpressfolderOperationCompleted(ByVal arg As Object)
            ' With no subscriber, the completion is dropped without notice, including any error or
            ' cancellation. Async callers must attach a handler before calling expressfolderAsync.
            If (Not (Me.expressfolderCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are passed on as received. The typed
                ' args object is what gives handlers the returned string.
                RaiseEvent expressfolderCompleted(Me, New expressfolderCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:FIMMGwsdl#login", RequestNamespace:="urn:FIMMGwsdl", ResponseNamespace:="urn:FIMMGwsdl")>  _
        Public Function login(ByVal user As String, ByVal pwd As String, ByVal keycartella As String) As <System.Xml.Serialization.SoapElementAttribute("return")> utente
            ' user, pwd and keycartella are sent exactly as passed. Any check on them is left to
            ' the server.
            Dim results() As Object = Me.Invoke("login", New Object() {user, pwd, keycartella})
            ' The response is deserialized into a utente object rather than a string, so that
            ' type's serialized shape has to match the service's login response.
            Return CType(results(0),utente)
        End Function
        
        '''<remarks/>
        Public Overloads Sub loginAsync(ByVal user As String, ByVal pwd As String, ByVal keycartella As String)
            ' Supplies a Nothing userState, for callers that do not need to identify this login
            ' among others.
            Me.loginAsync(user, pwd, keycartella, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub loginAsync(ByVal user As String, ByVal pwd As String, ByVal keycartella As String, ByVal userState As Object)
            ' loginOperationCompleted stays Nothing until the first async login on this instance,
            ' and after that the same delegate is reused.
            If (Me.loginOperationCompleted Is Nothing) Then
                Me.loginOperationCompleted = AddressOf Me.OnloginOperationCompleted
            End If
            ' The three values go into the array in signature order. Swapping two of them would
            ' send, for example, user as pwd with no client-side error.
            Me.InvokeAsync("login", New Object() {user, pwd, keycartella}, Me.loginOperationCompleted, userState)
        End Sub
        
        Private Sub OnloginOperationCompleted(ByVal arg As Object)
            ' If nothing handles loginCompleted, a failed async login leaves no trace on the
            ' client.
            If (Not (Me.loginCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Results array is handed over whole, and loginCompletedEventArgs is what
                ' exposes it to handlers as a utente.
                RaiseEvent loginCompleted(Me, New loginCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:FIMMGwsdl#loginGuardiaMedica", RequestNamespace:="urn:FIMMGwsdl", ResponseNamespace:="urn:FIMMGwsdl")>  _
        Public Function loginGuardiaMedica(ByVal token As String, ByVal keycartella As String, ByVal dataInizio As String, ByVal dataFine As String, ByVal id_postazione As String) As <System.Xml.Serialization.SoapElementAttribute("return")> String
            ' All five parameters are strings. dataInizio and dataFine are not parsed or checked
            ' here, so any text given reaches the service unchanged.
            Dim results() As Object = Me.Invoke("loginGuardiaMedica", New Object() {token, keycartella, dataInizio, dataFine, id_postazione})
            ' The answer comes back as a plain string, and its meaning is defined by the server.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub loginGuardiaMedicaAsync(ByVal token As String, ByVal keycartella As String, ByVal dataInizio As String, ByVal dataFine As String, ByVal id_postazione As String)
            ' Passes Nothing as userState and defers to the six-argument overload.
            Me.loginGuardiaMedicaAsync(token, keycartella, dataInizio, dataFine, id_postazione, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub loginGuardiaMedicaAsync(ByVal token As String, ByVal keycartella As String, ByVal dataInizio As String, ByVal dataFine As String, ByVal id_postazione As String, ByVal userState As Object)
            ' Same lazy pattern: one delegate per proxy instance, created on the first
            ' asynchronous loginGuardiaMedica call.
            If (Me.loginGuardiaMedicaOperationCompleted Is Nothing) Then
                Me.loginGuardiaMedicaOperationCompleted = AddressOf Me.OnloginGuardiaMedicaOperationCompleted
            End If
            ' The array order token, keycartella, dataInizio, dataFine, id_postazione must stay
            ' aligned with the SOAP parameter list.
            Me.InvokeAsync("loginGuardiaMedica", New Object() {token, keycartella, dataInizio, dataFine, id_postazione}, Me.loginGuardiaMedicaOperationCompleted, userState)
        End Sub
        
        Private Sub OnloginGuardiaMedicaOperationCompleted(ByVal arg As Object)
            ' Without loginGuardiaMedicaCompleted subscribers, the server's reply and any error
            ' are discarded.
            If (Not (Me.loginGuardiaMedicaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Builds the typed args from the four InvokeCompletedEventArgs members and raises
                ' the event with this proxy as sender.
                RaiseEvent loginGuardiaMedicaCompleted(Me, New loginGuardiaMedicaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:FIMMGwsdl#logout", RequestNamespace:="urn:FIMMGwsdl", ResponseNamespace:="urn:FIMMGwsdl")>  _
        Public Function logout(ByVal token As String) As <System.Xml.Serialization.SoapElementAttribute("return")> String
            ' Sends only the token. Like the other blocking calls, it waits for the HTTP response,
            ' bounded by the protocol's Timeout property.
            Dim results() As Object = Me.Invoke("logout", New Object() {token})
            ' The server's reply is returned as a string, with Nothing passed through unchanged.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub logoutAsync(ByVal token As String)
            ' Forwards with a Nothing userState.
            Me.logoutAsync(token, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub logoutAsync(ByVal token As String, ByVal userState As Object)
            ' The delegate is created once and then shared by all later logoutAsync calls on this
            ' instance.
            If (Me.logoutOperationCompleted Is Nothing) Then
                Me.logoutOperationCompleted = AddressOf Me.OnlogoutOperationCompleted
            End If
            ' Queues the one-element argument array and returns before the service answers.
            Me.InvokeAsync("logout", New Object() {token}, Me.logoutOperationCompleted, userState)
        End Sub
        
        Private Sub OnlogoutOperationCompleted(ByVal arg As Object)
            ' Skips the cast and event entirely when no handler is attached.
            If (Not (Me.logoutCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The typed args carry Error and Cancelled, so handlers can see a failed logout.
                RaiseEvent logoutCompleted(Me, New logoutCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:FIMMGwsdl#search_gruppo", RequestNamespace:="urn:FIMMGwsdl", ResponseNamespace:="urn:FIMMGwsdl")>  _
        Public Function search_gruppo(ByVal token As String, ByVal keycartella As String) As <System.Xml.Serialization.SoapElementAttribute("return")> utentisel
            ' Sends token and keycartella in that order.
            Dim results() As Object = Me.Invoke("search_gruppo", New Object() {token, keycartella})
            ' The result is deserialized into utentisel, so a change in the server's response
            ' shape shows up here as a deserialization failure.
            Return CType(results(0),utentisel)
        End Function
        
        '''<remarks/>
        Public Overloads Sub search_gruppoAsync(ByVal token As String, ByVal keycartella As String)
            ' Passes Nothing as userState.
            Me.search_gruppoAsync(token, keycartella, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub search_gruppoAsync(ByVal token As String, ByVal keycartella As String, ByVal userState As Object)
            ' search_gruppoOperationCompleted is filled on first use and then reused.
            If (Me.search_gruppoOperationCompleted Is Nothing) Then
                Me.search_gruppoOperationCompleted = AddressOf Me.Onsearch_gruppoOperationCompleted
            End If
            ' Starts the request in the background. The outcome comes back only through
            ' Onsearch_gruppoOperationCompleted.
            Me.InvokeAsync("search_gruppo", New Object() {token, keycartella}, Me.search_gruppoOperationCompleted, userState)
        End Sub
        
        Private Sub Onsearch_gruppoOperationCompleted(ByVal arg As Object)
            ' When no search_gruppoCompleted handler exists, the result is dropped silently.
            If (Not (Me.search_gruppoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps the raw completion data in search_gruppoCompletedEventArgs, which gives
                ' handlers the utentisel result.
                RaiseEvent search_gruppoCompleted(Me, New search_gruppoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
    End Class
    
End Namespace
