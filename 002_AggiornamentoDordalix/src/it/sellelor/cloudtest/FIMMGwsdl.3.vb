' Calls a remote SOAP service over HTTP to fetch patient data and related lists, with each remote
' operation exposed as a blocking function and, for most operations, as an event-based
' asynchronous pair. Every operation takes token, keycartella and id_paziente as its first three
' arguments. A blocking function packs its arguments into an object array in declared order,
' passes it to the inherited Invoke under the operation's name, and casts the first returned
' element to the expected result type. Each asynchronous overload lazily caches a completion
' delegate in a field and starts InvokeAsync. When the call ends, a private handler wraps the
' outcome in event arguments and raises the matching completed event only if a handler is
' attached.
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
        ''' The first argument is sent as the SOAPAction header. The request and response elements
        ''' are wrapped in the urn:FIMMGwsdl namespace using RPC style. The server routes the call
        ''' on these exact strings, so they must match the service description.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:FIMMGwsdl#search_num_paziente", RequestNamespace:="urn:FIMMGwsdl", ResponseNamespace:="urn:FIMMGwsdl")>  _
        Public Function search_num_paziente(ByVal token As String, ByVal keycartella As String, ByVal id_paziente As String, ByVal data As String) As <System.Xml.Serialization.SoapElementAttribute("return")> numeroDatiPaziente
            ' Invoke finds this operation's SOAP metadata by the name string, so renaming the
            ' method without changing the string breaks the call. The call blocks until the reply
            ' arrives. A SOAP fault surfaces as a SoapException, and a transport failure as a
            ' WebException.
            Dim results() As Object = Me.Invoke("search_num_paziente", New Object() {token, keycartella, id_paziente, data})
            ' Element 0 of the results is the value of the response element named "return", as set
            ' by the attribute on the return type. Any output parameters would follow at later
            ' indexes, and this operation declares none.
            Return CType(results(0),numeroDatiPaziente)
        End Function
        
        ''' <summary>
        ''' Convenience overload that passes Nothing as the caller state, so subscribers cannot tell
        ''' this call apart from other pending ones by UserState.
        ''' </summary>
        Public Overloads Sub search_num_pazienteAsync(ByVal token As String, ByVal keycartella As String, ByVal id_paziente As String, ByVal data As String)
            Me.search_num_pazienteAsync(token, keycartella, id_paziente, data, Nothing)
        End Sub
        
        ''' <summary>
        ''' userState is handed back untouched in the completed event's arguments. It also
        ''' identifies this call if CancelAsync is used to cancel it.
        ''' </summary>
        Public Overloads Sub search_num_pazienteAsync(ByVal token As String, ByVal keycartella As String, ByVal id_paziente As String, ByVal data As String, ByVal userState As Object)
            ' The delegate is built once, on the first asynchronous call, and kept in the field so
            ' that later calls reuse the same instance instead of allocating a new one each time.
            If (Me.search_num_pazienteOperationCompleted Is Nothing) Then
                Me.search_num_pazienteOperationCompleted = AddressOf Me.Onsearch_num_pazienteOperationCompleted
            End If
            ' InvokeAsync returns at once. The base class reports completion through an
            ' AsyncOperation bound to the synchronization context current at this call, so a call
            ' started on a UI thread runs its handler on that thread.
            Me.InvokeAsync("search_num_paziente", New Object() {token, keycartella, id_paziente, data}, Me.search_num_pazienteOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when the asynchronous call finishes, whether it succeeded, faulted or was
        ''' cancelled. The base class passes the outcome as an untyped argument.
        ''' </summary>
        Private Sub Onsearch_num_pazienteOperationCompleted(ByVal arg As Object)
            ' The event's backing field is Nothing while no handler is attached. The expression
            ' parses as Not (field Is Nothing), so the event arguments are built only when someone
            ' will receive them. Otherwise the result is dropped.
            If (Not (Me.search_num_pazienteCompletedEvent) Is Nothing) Then
                ' The base class supplies an InvokeCompletedEventArgs here, so this narrowing cast
                ' holds for calls started through InvokeAsync above.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are copied over unchanged. A failure of
                ' the remote call therefore reaches subscribers through Error in this event, and
                ' is not thrown by the method that started it.
                RaiseEvent search_num_pazienteCompleted(Me, New search_num_pazienteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This operation takes three strings. It sends the SOAPAction urn:FIMMGwsdl#search and
        ''' expects a cartelle value back.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:FIMMGwsdl#search", RequestNamespace:="urn:FIMMGwsdl", ResponseNamespace:="urn:FIMMGwsdl")>  _
        Public Function search(ByVal token As String, ByVal keycartella As String, ByVal id_paziente As String) As <System.Xml.Serialization.SoapElementAttribute("return")> cartelle
            ' Example: search("t", "k", "42") sends the array {"t", "k", "42"}. The serializer
            ' matches array items to parameters by position, so the order here must follow the
            ' declaration.
            Dim results() As Object = Me.Invoke("search", New Object() {token, keycartella, id_paziente})
            ' With Option Strict Off this CType is a runtime conversion. A reply that does not
            ' deserialize to cartelle raises an InvalidCastException here, not inside Invoke.
            Return CType(results(0),cartelle)
        End Function
        
        ''' <summary>
        ''' Forwards with no caller state. Completion is reported only through searchCompleted.
        ''' </summary>
        Public Overloads Sub searchAsync(ByVal token As String, ByVal keycartella As String, ByVal id_paziente As String)
            Me.searchAsync(token, keycartella, id_paziente, Nothing)
        End Sub
        
        ''' <summary>
        ''' Each pending call keeps its own userState, which lets one handler serve several
        ''' concurrent searches and still tell them apart.
        ''' </summary>
        Public Overloads Sub searchAsync(ByVal token As String, ByVal keycartella As String, ByVal id_paziente As String, ByVal userState As Object)
            ' The field is shared by every searchAsync call on this instance. Only the first call
            ' assigns it.
            If (Me.searchOperationCompleted Is Nothing) Then
                Me.searchOperationCompleted = AddressOf Me.OnsearchOperationCompleted
            End If
            ' The operation name and argument order match the blocking search above, so both paths
            ' send identical requests.
            Me.InvokeAsync("search", New Object() {token, keycartella, id_paziente}, Me.searchOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' The base class calls this completion callback for searchAsync once per call.
        ''' </summary>
        Private Sub OnsearchOperationCompleted(ByVal arg As Object)
            ' With no handler attached, the outcome of the call, including any error, is
            ' discarded.
            If (Not (Me.searchCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The event arguments receive the raw results array, and element 0 of it holds the
                ' cartelle value.
                RaiseEvent searchCompleted(Me, New searchCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This operation takes ten arguments. The last one is a structured utentisel value, which
        ''' is serialized as an encoded SOAP element and not as a string.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:FIMMGwsdl#search_pazienti", RequestNamespace:="urn:FIMMGwsdl", ResponseNamespace:="urn:FIMMGwsdl")>  _
        Public Function search_pazienti(ByVal token As String, ByVal keycartella As String, ByVal id_paziente As String, ByVal cognome As String, ByVal nome As String, ByVal cfpaziente As String, ByVal codicetessera As String, ByVal datadinascita As String, ByVal tiporicerca As String, ByVal utentisel As utentisel) As <System.Xml.Serialization.SoapElementAttribute("return")> pazienti
            ' Matching is positional. For example, swapping cognome and nome in this array would
            ' send the surname in the name slot with no error raised. Inside this body, the name
            ' utentisel refers to the parameter, not to the type of the same name.
            Dim results() As Object = Me.Invoke("search_pazienti", New Object() {token, keycartella, id_paziente, cognome, nome, cfpaziente, codicetessera, datadinascita, tiporicerca, utentisel})
            ' The reply's "return" element is converted to pazienti.
            Return CType(results(0),pazienti)
        End Function
        
        ''' <summary>
        ''' Convenience overload that passes Nothing as the caller state.
        ''' </summary>
        Public Overloads Sub search_pazientiAsync(ByVal token As String, ByVal keycartella As String, ByVal id_paziente As String, ByVal cognome As String, ByVal nome As String, ByVal cfpaziente As String, ByVal codicetessera As String, ByVal datadinascita As String, ByVal tiporicerca As String, ByVal utentisel As utentisel)
            Me.search_pazientiAsync(token, keycartella, id_paziente, cognome, nome, cfpaziente, codicetessera, datadinascita, tiporicerca, utentisel, Nothing)
        End Sub
        
        ''' <summary>
        ''' Same ten arguments as the blocking call, plus the caller state that is returned in
        ''' search_pazientiCompleted.
        ''' </summary>
        Public Overloads Sub search_pazientiAsync(ByVal token As String, ByVal keycartella As String, ByVal id_paziente As String, ByVal cognome As String, ByVal nome As String, ByVal cfpaziente As String, ByVal codicetessera As String, ByVal datadinascita As String, ByVal tiporicerca As String, ByVal utentisel As utentisel, ByVal userState As Object)
            ' The completion delegate is created on first use and then reused for later calls on
            ' this instance.
            If (Me.search_pazientiOperationCompleted Is Nothing) Then
                Me.search_pazientiOperationCompleted = AddressOf Me.Onsearch_pazientiOperationCompleted
            End If
            ' The argument array must keep the same order as in search_pazienti, because both
            ' calls are serialized from the same operation metadata.
            Me.InvokeAsync("search_pazienti", New Object() {token, keycartella, id_paziente, cognome, nome, cfpaziente, codicetessera, datadinascita, tiporicerca, utentisel}, Me.search_pazientiOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Converts the base class's completion notice into the typed search_pazientiCompleted
        ''' event.
        ''' </summary>
        Private Sub Onsearch_pazientiOperationCompleted(ByVal arg As Object)
            ' Event arguments are built only when a handler is attached.
            If (Not (Me.search_pazientiCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Errors and cancellation travel in the event arguments together with the results
                ' array.
                RaiseEvent search_pazientiCompleted(Me, New search_pazientiCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This operation takes three strings and expects a periodiassistenza value in the "return"
        ''' element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:FIMMGwsdl#search_periodiassistenza", RequestNamespace:="urn:FIMMGwsdl", ResponseNamespace:="urn:FIMMGwsdl")>  _
        Public Function search_periodiassistenza(ByVal token As String, ByVal keycartella As String, ByVal id_paziente As String) As <System.Xml.Serialization.SoapElementAttribute("return")> periodiassistenza
            ' The name string here must stay equal to the method name, because Invoke looks up the
            ' operation by it.
            Dim results() As Object = Me.Invoke("search_periodiassistenza", New Object() {token, keycartella, id_paziente})
            ' Only element 0 is read, because the operation declares no output parameters.
            Return CType(results(0),periodiassistenza)
        End Function
        
        ''' <summary>
        ''' Starts the call without a caller state.
        ''' </summary>
        Public Overloads Sub search_periodiassistenzaAsync(ByVal token As String, ByVal keycartella As String, ByVal id_paziente As String)
            Me.search_periodiassistenzaAsync(token, keycartella, id_paziente, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the call with a caller state that comes back in the completed event.
        ''' </summary>
        Public Overloads Sub search_periodiassistenzaAsync(ByVal token As String, ByVal keycartella As String, ByVal id_paziente As String, ByVal userState As Object)
            ' A single cached delegate serves every call of this operation on this instance.
            If (Me.search_periodiassistenzaOperationCompleted Is Nothing) Then
                Me.search_periodiassistenzaOperationCompleted = AddressOf Me.Onsearch_periodiassistenzaOperationCompleted
            End If
            ' Returns immediately. The outcome arrives later through the handler below.
            Me.InvokeAsync("search_periodiassistenza", New Object() {token, keycartella, id_paziente}, Me.search_periodiassistenzaOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Called once when a search_periodiassistenza request finishes, fails or is cancelled.
        ''' </summary>
        Private Sub Onsearch_periodiassistenzaOperationCompleted(ByVal arg As Object)
            ' With no handler attached, nothing is raised and the reply is dropped.
            If (Not (Me.search_periodiassistenzaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps the results, error, cancel flag and caller state for subscribers.
                RaiseEvent search_periodiassistenzaCompleted(Me, New search_periodiassistenzaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Returns a contatti value for the three string arguments.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:FIMMGwsdl#search_contatti", RequestNamespace:="urn:FIMMGwsdl", ResponseNamespace:="urn:FIMMGwsdl")>  _
        Public Function search_contatti(ByVal token As String, ByVal keycartella As String, ByVal id_paziente As String) As <System.Xml.Serialization.SoapElementAttribute("return")> contatti
            ' Sends the array {token, keycartella, id_paziente} in that order and blocks until the
            ' reply arrives.
            Dim results() As Object = Me.Invoke("search_contatti", New Object() {token, keycartella, id_paziente})
            Return CType(results(0),contatti)
        End Function
        
        ''' <summary>
        ''' Convenience overload that passes Nothing as the caller state.
        ''' </summary>
        Public Overloads Sub search_contattiAsync(ByVal token As String, ByVal keycartella As String, ByVal id_paziente As String)
            Me.search_contattiAsync(token, keycartella, id_paziente, Nothing)
        End Sub
        
        ''' <summary>
        ''' The caller state lets a handler match this reply to its request.
        ''' </summary>
        Public Overloads Sub search_contattiAsync(ByVal token As String, ByVal keycartella As String, ByVal id_paziente As String, ByVal userState As Object)
            ' The completion delegate is assigned on the first asynchronous call only.
            If (Me.search_contattiOperationCompleted Is Nothing) Then
                Me.search_contattiOperationCompleted = AddressOf Me.Onsearch_contattiOperationCompleted
            End If
            ' Completion is delivered on the synchronization context that was current when this
            ' line ran.
            Me.InvokeAsync("search_contatti", New Object() {token, keycartella, id_paziente}, Me.search_contattiOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Bridges the untyped completion callback to the typed search_contattiCompleted event.
        ''' </summary>
        Private Sub Onsearch_contattiOperationCompleted(ByVal arg As Object)
            If (Not (Me.search_contattiCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises the event with the outcome exactly as the base class reported it.
                RaiseEvent search_contattiCompleted(Me, New search_contattiCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Returns an esenzioni value for the three string arguments.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:FIMMGwsdl#search_esenzioni", RequestNamespace:="urn:FIMMGwsdl", ResponseNamespace:="urn:FIMMGwsdl")>  _
        Public Function search_esenzioni(ByVal token As String, ByVal keycartella As String, ByVal id_paziente As String) As <System.Xml.Serialization.SoapElementAttribute("return")> esenzioni
            ' A fault from the server surfaces as an exception from this line.
            Dim results() As Object = Me.Invoke("search_esenzioni", New Object() {token, keycartella, id_paziente})
            Return CType(results(0),esenzioni)
        End Function
        
        ''' <summary>
        ''' Convenience overload that passes Nothing as the caller state.
        ''' </summary>
        Public Overloads Sub search_esenzioniAsync(ByVal token As String, ByVal keycartella As String, ByVal id_paziente As String)
            Me.search_esenzioniAsync(token, keycartella, id_paziente, Nothing)
        End Sub
        
        Public Overloads Sub search_esenzioniAsync(ByVal token As String, ByVal keycartella As String, ByVal id_paziente As String, ByVal userState As Object)
            ' The delegate is created lazily and kept for reuse.
            If (Me.search_esenzioniOperationCompleted Is Nothing) Then
                Me.search_esenzioniOperationCompleted = AddressOf Me.Onsearch_esenzioniOperationCompleted
            End If
            ' Uses the same operation name and argument order as the blocking search_esenzioni.
            Me.InvokeAsync("search_esenzioni", New Object() {token, keycartella, id_paziente}, Me.search_esenzioniOperationCompleted, userState)
        End Sub
        
        Private Sub Onsearch_esenzioniOperationCompleted(ByVal arg As Object)
            ' Event arguments are built only when a handler is attached.
            If (Not (Me.search_esenzioniCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Subscribers read Error and Cancelled before they use the results.
                RaiseEvent search_esenzioniCompleted(Me, New search_esenzioniCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Returns a stilidivita value for the three string arguments.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:FIMMGwsdl#search_stilidivita", RequestNamespace:="urn:FIMMGwsdl", ResponseNamespace:="urn:FIMMGwsdl")>  _
        Public Function search_stilidivita(ByVal token As String, ByVal keycartella As String, ByVal id_paziente As String) As <System.Xml.Serialization.SoapElementAttribute("return")> stilidivita
            ' Blocks until the reply arrives. Element 0 of the returned array carries the result.
            Dim results() As Object = Me.Invoke("search_stilidivita", New Object() {token, keycartella, id_paziente})
            Return CType(results(0),stilidivita)
        End Function
        
        Public Overloads Sub search_stilidivitaAsync(ByVal token As String, ByVal keycartella As String, ByVal id_paziente As String)
            Me.search_stilidivitaAsync(token, keycartella, id_paziente, Nothing)
        End Sub
        
        ''' <summary>
        ''' The caller state is passed through to search_stilidivitaCompleted.
        ''' </summary>
        Public Overloads Sub search_stilidivitaAsync(ByVal token As String, ByVal keycartella As String, ByVal id_paziente As String, ByVal userState As Object)
            ' The delegate field is set once and then shared by later calls.
            If (Me.search_stilidivitaOperationCompleted Is Nothing) Then
                Me.search_stilidivitaOperationCompleted = AddressOf Me.Onsearch_stilidivitaOperationCompleted
            End If
            ' Starts the request without blocking the calling thread.
            Me.InvokeAsync("search_stilidivita", New Object() {token, keycartella, id_paziente}, Me.search_stilidivitaOperationCompleted, userState)
        End Sub
        
        Private Sub Onsearch_stilidivitaOperationCompleted(ByVal arg As Object)
            ' If no handler is attached, the reply is discarded without error.
            If (Not (Me.search_stilidivitaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent search_stilidivitaCompleted(Me, New search_stilidivitaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Returns a prescrizioni value for the three string arguments.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:FIMMGwsdl#search_prescrizioni", RequestNamespace:="urn:FIMMGwsdl", ResponseNamespace:="urn:FIMMGwsdl")>  _
        Public Function search_prescrizioni(ByVal token As String, ByVal keycartella As String, ByVal id_paziente As String) As <System.Xml.Serialization.SoapElementAttribute("return")> prescrizioni
            ' The operation name must match both the method name and the SOAPAction suffix in the
            ' attribute.
            Dim results() As Object = Me.Invoke("search_prescrizioni", New Object() {token, keycartella, id_paziente})
            Return CType(results(0),prescrizioni)
        End Function
        
        Public Overloads Sub search_prescrizioniAsync(ByVal token As String, ByVal keycartella As String, ByVal id_paziente As String)
            Me.search_prescrizioniAsync(token, keycartella, id_paziente, Nothing)
        End Sub
        
        ''' <summary>
        ''' Same arguments as search_prescrizioni, plus a caller state that is returned on
        ''' completion.
        ''' </summary>
        Public Overloads Sub search_prescrizioniAsync(ByVal token As String, ByVal keycartella As String, ByVal id_paziente As String, ByVal userState As Object)
            If (Me.search_prescrizioniOperationCompleted Is Nothing) Then
                Me.search_prescrizioniOperationCompleted = AddressOf Me.Onsearch_prescrizioniOperationCompleted
            End If
            ' Completion is reported through Onsearch_prescrizioniOperationCompleted.
            Me.InvokeAsync("search_prescrizioni", New Object() {token, keycartella, id_paziente}, Me.search_prescrizioniOperationCompleted, userState)
        End Sub
        
        Private Sub Onsearch_prescrizioniOperationCompleted(ByVal arg As Object)
            ' The event arguments are built only when a handler is attached.
            If (Not (Me.search_prescrizioniCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent search_prescrizioniCompleted(Me, New search_prescrizioniCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Returns a farmaci value for the three string arguments.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:FIMMGwsdl#search_farmaci", RequestNamespace:="urn:FIMMGwsdl", ResponseNamespace:="urn:FIMMGwsdl")>  _
        Public Function search_farmaci(ByVal token As String, ByVal keycartella As String, ByVal id_paziente As String) As <System.Xml.Serialization.SoapElementAttribute("return")> farmaci
            ' Sends the three strings by position and blocks until the reply arrives.
            Dim results() As Object = Me.Invoke("search_farmaci", New Object() {token, keycartella, id_paziente})
            Return CType(results(0),farmaci)
        End Function
        
        Public Overloads Sub search_farmaciAsync(ByVal token As String, ByVal keycartella As String, ByVal id_paziente As String)
            Me.search_farmaciAsync(token, keycartella, id_paziente, Nothing)
        End Sub
        
        ''' <summary>
        ''' The caller state identifies this call in the completed event and for cancellation.
        ''' </summary>
        Public Overloads Sub search_farmaciAsync(ByVal token As String, ByVal keycartella As String, ByVal id_paziente As String, ByVal userState As Object)
            If (Me.search_farmaciOperationCompleted Is Nothing) Then
                Me.search_farmaciOperationCompleted = AddressOf Me.Onsearch_farmaciOperationCompleted
            End If
            ' Returns at once, and the result arrives through search_farmaciCompleted.
            Me.InvokeAsync("search_farmaci", New Object() {token, keycartella, id_paziente}, Me.search_farmaciOperationCompleted, userState)
        End Sub
        
        Private Sub Onsearch_farmaciOperationCompleted(ByVal arg As Object)
            ' With no handler attached, the outcome is dropped.
            If (Not (Me.search_farmaciCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent search_farmaciCompleted(Me, New search_farmaciCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Returns a vaccinazioni value for the three string arguments.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:FIMMGwsdl#search_vaccinazioni", RequestNamespace:="urn:FIMMGwsdl", ResponseNamespace:="urn:FIMMGwsdl")>  _
        Public Function search_vaccinazioni(ByVal token As String, ByVal keycartella As String, ByVal id_paziente As String) As <System.Xml.Serialization.SoapElementAttribute("return")> vaccinazioni
            ' A transport failure or a SOAP fault is thrown from this line.
            Dim results() As Object = Me.Invoke("search_vaccinazioni", New Object() {token, keycartella, id_paziente})
            Return CType(results(0),vaccinazioni)
        End Function
        
        Public Overloads Sub search_vaccinazioniAsync(ByVal token As String, ByVal keycartella As String, ByVal id_paziente As String)
            Me.search_vaccinazioniAsync(token, keycartella, id_paziente, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the request asynchronously with a caller state.
        ''' </summary>
        Public Overloads Sub search_vaccinazioniAsync(ByVal token As String, ByVal keycartella As String, ByVal id_paziente As String, ByVal userState As Object)
            If (Me.search_vaccinazioniOperationCompleted Is Nothing) Then
                Me.search_vaccinazioniOperationCompleted = AddressOf Me.Onsearch_vaccinazioniOperationCompleted
            End If
            ' The delegate cached just above is passed here as the completion callback.
            Me.InvokeAsync("search_vaccinazioni", New Object() {token, keycartella, id_paziente}, Me.search_vaccinazioniOperationCompleted, userState)
        End Sub
        
        Private Sub Onsearch_vaccinazioniOperationCompleted(ByVal arg As Object)
            ' The event is raised only when a handler is attached.
            If (Not (Me.search_vaccinazioniCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent search_vaccinazioniCompleted(Me, New search_vaccinazioniCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Returns a certificati value for the three string arguments.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:FIMMGwsdl#search_certificati", RequestNamespace:="urn:FIMMGwsdl", ResponseNamespace:="urn:FIMMGwsdl")>  _
        Public Function search_certificati(ByVal token As String, ByVal keycartella As String, ByVal id_paziente As String) As <System.Xml.Serialization.SoapElementAttribute("return")> certificati
            ' Sends the three strings in declared order and blocks until the reply arrives.
            Dim results() As Object = Me.Invoke("search_certificati", New Object() {token, keycartella, id_paziente})
            Return CType(results(0),certificati)
        End Function
        
        Public Overloads Sub search_certificatiAsync(ByVal token As String, ByVal keycartella As String, ByVal id_paziente As String)
            Me.search_certificatiAsync(token, keycartella, id_paziente, Nothing)
        End Sub
        
        ''' <summary>
        ''' The caller state is passed through unchanged to search_certificatiCompleted.
        ''' </summary>
        Public Overloads Sub search_certificatiAsync(ByVal token As String, ByVal keycartella As String, ByVal id_paziente As String, ByVal userState As Object)
            If (Me.search_certificatiOperationCompleted Is Nothing) Then
                Me.search_certificatiOperationCompleted = AddressOf Me.Onsearch_certificatiOperationCompleted
            End If
            ' Returns immediately, and the outcome arrives through the handler below.
            Me.InvokeAsync("search_certificati", New Object() {token, keycartella, id_paziente}, Me.search_certificatiOperationCompleted, userState)
        End Sub
        
        Private Sub Onsearch_certificatiOperationCompleted(ByVal arg As Object)
            ' With no handler attached, nothing is raised.
            If (Not (Me.search_certificatiCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent search_certificatiCompleted(Me, New search_certificatiCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Returns a monitoraggi value for the three string arguments.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:FIMMGwsdl#search_monitoraggi", RequestNamespace:="urn:FIMMGwsdl", ResponseNamespace:="urn:FIMMGwsdl")>  _
        Public Function search_monitoraggi(ByVal token As String, ByVal keycartella As String, ByVal id_paziente As String) As <System.Xml.Serialization.SoapElementAttribute("return")> monitoraggi
            ' Invoke looks up this operation by name, so this string must match the method name.
            Dim results() As Object = Me.Invoke("search_monitoraggi", New Object() {token, keycartella, id_paziente})
            Return CType(results(0),monitoraggi)
        End Function
        
        Public Overloads Sub search_monitoraggiAsync(ByVal token As String, ByVal keycartella As String, ByVal id_paziente As String)
            Me.search_monitoraggiAsync(token, keycartella, id_paziente, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the request asynchronously with a caller state.
        ''' </summary>
        Public Overloads Sub search_monitoraggiAsync(ByVal token As String, ByVal keycartella As String, ByVal id_paziente As String, ByVal userState As Object)
            If (Me.search_monitoraggiOperationCompleted Is Nothing) Then
                Me.search_monitoraggiOperationCompleted = AddressOf Me.Onsearch_monitoraggiOperationCompleted
            End If
            ' Uses the same argument order as the blocking search_monitoraggi.
            Me.InvokeAsync("search_monitoraggi", New Object() {token, keycartella, id_paziente}, Me.search_monitoraggiOperationCompleted, userState)
        End Sub
        
        Private Sub Onsearch_monitoraggiOperationCompleted(ByVal arg As Object)
            ' The event arguments are built only when a handler is attached.
            If (Not (Me.search_monitoraggiCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent search_monitoraggiCompleted(Me, New search_monitoraggiCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Returns an esiti value for the three string arguments.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:FIMMGwsdl#search_esiti", RequestNamespace:="urn:FIMMGwsdl", ResponseNamespace:="urn:FIMMGwsdl")>  _
        Public Function search_esiti(ByVal token As String, ByVal keycartella As String, ByVal id_paziente As String) As <System.Xml.Serialization.SoapElementAttribute("return")> esiti
            ' Blocks until the reply arrives. A SOAP fault becomes an exception here.
            Dim results() As Object = Me.Invoke("search_esiti", New Object() {token, keycartella, id_paziente})
            Return CType(results(0),esiti)
        End Function
        
        Public Overloads Sub search_esitiAsync(ByVal token As String, ByVal keycartella As String, ByVal id_paziente As String)
            Me.search_esitiAsync(token, keycartella, id_paziente, Nothing)
        End Sub
        
        ''' <summary>
        ''' The caller state is returned in search_esitiCompleted.
        ''' </summary>
        Public Overloads Sub search_esitiAsync(ByVal token As String, ByVal keycartella As String, ByVal id_paziente As String, ByVal userState As Object)
            If (Me.search_esitiOperationCompleted Is Nothing) Then
                Me.search_esitiOperationCompleted = AddressOf Me.Onsearch_esitiOperationCompleted
            End If
            ' Starts the call and returns without waiting for the reply.
            Me.InvokeAsync("search_esiti", New Object() {token, keycartella, id_paziente}, Me.search_esitiOperationCompleted, userState)
        End Sub
        
        Private Sub Onsearch_esitiOperationCompleted(ByVal arg As Object)
            ' With no handler attached, the reply is discarded.
            If (Not (Me.search_esitiCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent search_esitiCompleted(Me, New search_esitiCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Returns a patologie value for the three string arguments.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:FIMMGwsdl#search_patologie", RequestNamespace:="urn:FIMMGwsdl", ResponseNamespace:="urn:FIMMGwsdl")>  _
        Public Function search_patologie(ByVal token As String, ByVal keycartella As String, ByVal id_paziente As String) As <System.Xml.Serialization.SoapElementAttribute("return")> patologie
            ' Sends the three strings in declared order and reads element 0 of the reply.
            Dim results() As Object = Me.Invoke("search_patologie", New Object() {token, keycartella, id_paziente})
            Return CType(results(0),patologie)
        End Function
        
        Public Overloads Sub search_patologieAsync(ByVal token As String, ByVal keycartella As String, ByVal id_paziente As String)
            Me.search_patologieAsync(token, keycartella, id_paziente, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the request asynchronously with a caller state.
        ''' </summary>
        Public Overloads Sub search_patologieAsync(ByVal token As String, ByVal keycartella As String, ByVal id_paziente As String, ByVal userState As Object)
            If (Me.search_patologieOperationCompleted Is Nothing) Then
                Me.search_patologieOperationCompleted = AddressOf Me.Onsearch_patologieOperationCompleted
            End If
            ' Completion is delivered on the synchronization context that was current at this
            ' call.
            Me.InvokeAsync("search_patologie", New Object() {token, keycartella, id_paziente}, Me.search_patologieOperationCompleted, userState)
        End Sub
        
        Private Sub Onsearch_patologieOperationCompleted(ByVal arg As Object)
            ' The event is raised only when a handler is attached.
            If (Not (Me.search_patologieCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent search_patologieCompleted(Me, New search_patologieCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes the same arguments as search_pazienti except codicetessera, so it has nine
        ''' parameters, and it expects a pazientiSmall reply.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:FIMMGwsdl#search_pazienti_small", RequestNamespace:="urn:FIMMGwsdl", ResponseNamespace:="urn:FIMMGwsdl")>  _
        Public Function search_pazienti_small(ByVal token As String, ByVal keycartella As String, ByVal id_paziente As String, ByVal cognome As String, ByVal nome As String, ByVal cfpaziente As String, ByVal datadinascita As String, ByVal tiporicerca As String, ByVal utentisel As utentisel) As <System.Xml.Serialization.SoapElementAttribute("return")> pazientiSmall
            ' Without codicetessera, the later items shift by one position. For example,
            ' datadinascita sits at index 6 here but at index 7 in search_pazienti, so the two
            ' arrays cannot be copied from one another.
            Dim results() As Object = Me.Invoke("search_pazienti_small", New Object() {token, keycartella, id_paziente, cognome, nome, cfpaziente, datadinascita, tiporicerca, utentisel})
            ' The reply's "return" element is converted to pazientiSmall. A mismatched reply fails
            ' at this cast.
            Return CType(results(0),pazientiSmall)
        End Function
        
    End Class
    
End Namespace
