' Client-side SOAP RPC stubs for the urn:FIMMGwsdl service. They send typed payloads
' (prescrizione, farmaco, vaccinazione, certificato, monitoraggio, esito, patologia, diario,
' scadenziari) and report data, and they fetch a patient's elenco_referti. Each operation has a
' blocking function that calls the inherited Invoke and returns element 0 of the result array.
' Each also has two Async overloads that call InvokeAsync with a completion delegate cached in a
' per-operation field. When a call finishes, the matching On...OperationCompleted handler copies
' the InvokeCompletedEventArgs into operation-specific event args and raises that operation's
' Completed event. Every call, sync or async, passes token and keycartella as its first two
' arguments.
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
        ''' InvokeAsync calls this as its SendOrPostCallback once the write_ricovero request ends.
        ''' The event-based async pattern posts it to the synchronization context captured when the
        ''' call started, so handlers started from a UI thread run back on that thread.
        ''' </summary>
        Private Sub Onwrite_ricoveroOperationCompleted(ByVal arg As Object)
            ' Checks VB's implicit backing field for the write_ricoveroCompleted event. It is
            ' Nothing while no handler is attached, and then the outcome is dropped without
            ' building any event args.
            If (Not (Me.write_ricoveroCompletedEvent) Is Nothing) Then
                ' The cast is unconditional. Any argument that is not an InvokeCompletedEventArgs
                ' would throw InvalidCastException here, not be ignored.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are carried over unchanged. Handlers
                ' should check Error and Cancelled before relying on the returned value.
                RaiseEvent write_ricoveroCompleted(Me, New write_ricoveroCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Invoke locates the method by the name string it is given and reads this attribute for
        ''' the SOAP action and the request and response namespaces. Renaming the VB function
        ''' without changing that string therefore breaks the call.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:FIMMGwsdl#write_prescrizione", RequestNamespace:="urn:FIMMGwsdl", ResponseNamespace:="urn:FIMMGwsdl")>  _
        Public Function write_prescrizione(ByVal token As String, ByVal keycartella As String, ByVal prescrizione As prescrizione) As <System.Xml.Serialization.SoapElementAttribute("return")> String
            ' The object array is matched to the method's parameter list by position, so its order
            ' and count must follow the signature exactly. A SOAP fault surfaces here as
            ' SoapException and a transport failure as WebException, and neither is caught.
            Dim results() As Object = Me.Invoke("write_prescrizione", New Object() {token, keycartella, prescrizione})
            ' Element 0 holds the element named "return". Under Option Strict Off the CType is a
            ' late-bound conversion, and a Nothing element stays Nothing rather than becoming an
            ' empty string.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as userState. Handlers of write_prescrizioneCompleted then cannot use
        ''' UserState to tell overlapping calls apart.
        ''' </summary>
        Public Overloads Sub write_prescrizioneAsync(ByVal token As String, ByVal keycartella As String, ByVal prescrizione As prescrizione)
            Me.write_prescrizioneAsync(token, keycartella, prescrizione, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns as soon as the request is started. The outcome, whether a value, an error or a
        ''' cancellation, arrives only through the write_prescrizioneCompleted event.
        ''' </summary>
        Public Overloads Sub write_prescrizioneAsync(ByVal token As String, ByVal keycartella As String, ByVal prescrizione As prescrizione, ByVal userState As Object)
            ' The delegate is created once per proxy instance on first use and reused by every
            ' later call. The check-then-assign is not locked, but competing threads would only
            ' store equivalent delegates pointing at the same handler.
            If (Me.write_prescrizioneOperationCompleted Is Nothing) Then
                Me.write_prescrizioneOperationCompleted = AddressOf Me.Onwrite_prescrizioneOperationCompleted
            End If
            ' Uses the same argument order as the synchronous write_prescrizione, so both paths
            ' build identical requests. userState is returned to the handler untouched.
            Me.InvokeAsync("write_prescrizione", New Object() {token, keycartella, prescrizione}, Me.write_prescrizioneOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for write_prescrizione. It runs in the same way as the other
        ''' On...OperationCompleted handlers, but it is bound only to this operation's event and
        ''' args type.
        ''' </summary>
        Private Sub Onwrite_prescrizioneOperationCompleted(ByVal arg As Object)
            ' Without subscribers the result is discarded here, which makes a fire-and-forget
            ' async call possible.
            If (Not (Me.write_prescrizioneCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps the generic outcome in write_prescrizioneCompletedEventArgs, so handlers
                ' receive a type tied to this operation instead of the raw
                ' InvokeCompletedEventArgs.
                RaiseEvent write_prescrizioneCompleted(Me, New write_prescrizioneCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends a farmaco payload in RPC style under the same namespace as every other operation
        ''' of this class.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:FIMMGwsdl#write_farmaco", RequestNamespace:="urn:FIMMGwsdl", ResponseNamespace:="urn:FIMMGwsdl")>  _
        Public Function write_farmaco(ByVal token As String, ByVal keycartella As String, ByVal farmaco As farmaco) As <System.Xml.Serialization.SoapElementAttribute("return")> String
            ' token and keycartella precede the farmaco object, mirroring the parameter order that
            ' the SOAP message must follow.
            Dim results() As Object = Me.Invoke("write_farmaco", New Object() {token, keycartella, farmaco})
            ' The service reply is returned as a String. Its content is not interpreted on this
            ' side.
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub write_farmacoAsync(ByVal token As String, ByVal keycartella As String, ByVal farmaco As farmaco)
            Me.write_farmacoAsync(token, keycartella, farmaco, Nothing)
        End Sub
        
        ''' <summary>
        ''' Same lazy delegate caching as the other Async overloads, using the
        ''' write_farmacoOperationCompleted field of this instance.
        ''' </summary>
        Public Overloads Sub write_farmacoAsync(ByVal token As String, ByVal keycartella As String, ByVal farmaco As farmaco, ByVal userState As Object)
            If (Me.write_farmacoOperationCompleted Is Nothing) Then
                Me.write_farmacoOperationCompleted = AddressOf Me.Onwrite_farmacoOperationCompleted
            End If
            ' The call is queued and this method returns at once. Exceptions from the request are
            ' reported later through the event's Error, not thrown here.
            Me.InvokeAsync("write_farmaco", New Object() {token, keycartella, farmaco}, Me.write_farmacoOperationCompleted, userState)
        End Sub
        
        Private Sub Onwrite_farmacoOperationCompleted(ByVal arg As Object)
            ' If nobody handles write_farmacoCompleted, the result of the call is silently lost.
            If (Not (Me.write_farmacoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent write_farmacoCompleted(Me, New write_farmacoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The vaccinazione object is serialized by XmlSerializer using the SOAP-encoding
        ''' attributes of its type.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:FIMMGwsdl#write_vaccinazione", RequestNamespace:="urn:FIMMGwsdl", ResponseNamespace:="urn:FIMMGwsdl")>  _
        Public Function write_vaccinazione(ByVal token As String, ByVal keycartella As String, ByVal vaccinazione As vaccinazione) As <System.Xml.Serialization.SoapElementAttribute("return")> String
            ' The argument array must keep vaccinazione third to match the signature that Invoke
            ' reflects over.
            Dim results() As Object = Me.Invoke("write_vaccinazione", New Object() {token, keycartella, vaccinazione})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub write_vaccinazioneAsync(ByVal token As String, ByVal keycartella As String, ByVal vaccinazione As vaccinazione)
            Me.write_vaccinazioneAsync(token, keycartella, vaccinazione, Nothing)
        End Sub
        
        ''' <summary>
        ''' The first call through this overload stores the handler delegate. Subsequent calls,
        ''' including concurrent ones, share it.
        ''' </summary>
        Public Overloads Sub write_vaccinazioneAsync(ByVal token As String, ByVal keycartella As String, ByVal vaccinazione As vaccinazione, ByVal userState As Object)
            If (Me.write_vaccinazioneOperationCompleted Is Nothing) Then
                Me.write_vaccinazioneOperationCompleted = AddressOf Me.Onwrite_vaccinazioneOperationCompleted
            End If
            ' The completion for this call is routed to Onwrite_vaccinazioneOperationCompleted
            ' with userState echoed back.
            Me.InvokeAsync("write_vaccinazione", New Object() {token, keycartella, vaccinazione}, Me.write_vaccinazioneOperationCompleted, userState)
        End Sub
        
        Private Sub Onwrite_vaccinazioneOperationCompleted(ByVal arg As Object)
            ' Skips raising when write_vaccinazioneCompleted has no handlers.
            If (Not (Me.write_vaccinazioneCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent write_vaccinazioneCompleted(Me, New write_vaccinazioneCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Posts a certificato record. The SOAP action is the namespace followed by
        ''' #write_certificato.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:FIMMGwsdl#write_certificato", RequestNamespace:="urn:FIMMGwsdl", ResponseNamespace:="urn:FIMMGwsdl")>  _
        Public Function write_certificato(ByVal token As String, ByVal keycartella As String, ByVal certificato As certificato) As <System.Xml.Serialization.SoapElementAttribute("return")> String
            ' A fault from the service propagates as SoapException to the caller of
            ' write_certificato.
            Dim results() As Object = Me.Invoke("write_certificato", New Object() {token, keycartella, certificato})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub write_certificatoAsync(ByVal token As String, ByVal keycartella As String, ByVal certificato As certificato)
            Me.write_certificatoAsync(token, keycartella, certificato, Nothing)
        End Sub
        
        ''' <summary>
        ''' Pass a distinct userState per outstanding call when several write_certificato requests
        ''' overlap, so the handler can match responses to requests.
        ''' </summary>
        Public Overloads Sub write_certificatoAsync(ByVal token As String, ByVal keycartella As String, ByVal certificato As certificato, ByVal userState As Object)
            If (Me.write_certificatoOperationCompleted Is Nothing) Then
                Me.write_certificatoOperationCompleted = AddressOf Me.Onwrite_certificatoOperationCompleted
            End If
            ' The request body matches the synchronous version argument for argument.
            Me.InvokeAsync("write_certificato", New Object() {token, keycartella, certificato}, Me.write_certificatoOperationCompleted, userState)
        End Sub
        
        Private Sub Onwrite_certificatoOperationCompleted(ByVal arg As Object)
            ' Handler for write_certificato completions. It does nothing when the event has no
            ' subscribers.
            If (Not (Me.write_certificatoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent write_certificatoCompleted(Me, New write_certificatoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends a monitoraggio record and returns the service's string reply.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:FIMMGwsdl#write_monitoraggio", RequestNamespace:="urn:FIMMGwsdl", ResponseNamespace:="urn:FIMMGwsdl")>  _
        Public Function write_monitoraggio(ByVal token As String, ByVal keycartella As String, ByVal monitoraggio As monitoraggio) As <System.Xml.Serialization.SoapElementAttribute("return")> String
            ' Invoke blocks the calling thread until the response arrives or the protocol's
            ' Timeout expires.
            Dim results() As Object = Me.Invoke("write_monitoraggio", New Object() {token, keycartella, monitoraggio})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub write_monitoraggioAsync(ByVal token As String, ByVal keycartella As String, ByVal monitoraggio As monitoraggio)
            Me.write_monitoraggioAsync(token, keycartella, monitoraggio, Nothing)
        End Sub
        
        ''' <summary>
        ''' Cancellation or errors for this call surface in write_monitoraggioCompleted through
        ''' Cancelled and Error.
        ''' </summary>
        Public Overloads Sub write_monitoraggioAsync(ByVal token As String, ByVal keycartella As String, ByVal monitoraggio As monitoraggio, ByVal userState As Object)
            If (Me.write_monitoraggioOperationCompleted Is Nothing) Then
                Me.write_monitoraggioOperationCompleted = AddressOf Me.Onwrite_monitoraggioOperationCompleted
            End If
            ' Starts the monitoraggio request without waiting for it.
            Me.InvokeAsync("write_monitoraggio", New Object() {token, keycartella, monitoraggio}, Me.write_monitoraggioOperationCompleted, userState)
        End Sub
        
        Private Sub Onwrite_monitoraggioOperationCompleted(ByVal arg As Object)
            ' Builds event args only when a handler is attached to write_monitoraggioCompleted.
            If (Not (Me.write_monitoraggioCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent write_monitoraggioCompleted(Me, New write_monitoraggioCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends an esito record. The attribute's action string identifies the write_esito
        ''' operation on the service.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:FIMMGwsdl#write_esito", RequestNamespace:="urn:FIMMGwsdl", ResponseNamespace:="urn:FIMMGwsdl")>  _
        Public Function write_esito(ByVal token As String, ByVal keycartella As String, ByVal esito As esito) As <System.Xml.Serialization.SoapElementAttribute("return")> String
            ' Invoke uses the method name write_esito to find this function and its attribute.
            Dim results() As Object = Me.Invoke("write_esito", New Object() {token, keycartella, esito})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub write_esitoAsync(ByVal token As String, ByVal keycartella As String, ByVal esito As esito)
            Me.write_esitoAsync(token, keycartella, esito, Nothing)
        End Sub
        
        ''' <summary>
        ''' Lazily binds Onwrite_esitoOperationCompleted the first time this overload runs.
        ''' </summary>
        Public Overloads Sub write_esitoAsync(ByVal token As String, ByVal keycartella As String, ByVal esito As esito, ByVal userState As Object)
            If (Me.write_esitoOperationCompleted Is Nothing) Then
                Me.write_esitoOperationCompleted = AddressOf Me.Onwrite_esitoOperationCompleted
            End If
            ' Same argument array as the blocking write_esito, sent asynchronously.
            Me.InvokeAsync("write_esito", New Object() {token, keycartella, esito}, Me.write_esitoOperationCompleted, userState)
        End Sub
        
        Private Sub Onwrite_esitoOperationCompleted(ByVal arg As Object)
            If (Not (Me.write_esitoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent write_esitoCompleted(Me, New write_esitoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes the same esito payload type as write_esito, so a single esito object can be passed
        ''' to either operation.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:FIMMGwsdl#write_esito", RequestNamespace:="urn:FIMMGwsdl", ResponseNamespace:="urn:FIMMGwsdl")>  _
        Public Function write_esito_referti(ByVal token As String, ByVal keycartella As String, ByVal esito As esito) As <System.Xml.Serialization.SoapElementAttribute("return")> String
            ' Invoke is given write_esito_referti, which is how the framework finds this
            ' function's attribute and parameter list among the class's methods.
            Dim results() As Object = Me.Invoke("write_esito_referti", New Object() {token, keycartella, esito})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub write_esito_refertiAsync(ByVal token As String, ByVal keycartella As String, ByVal esito As esito)
            Me.write_esito_refertiAsync(token, keycartella, esito, Nothing)
        End Sub
        
        ''' <summary>
        ''' Uses its own cached delegate field, separate from write_esito, so completions of the two
        ''' operations never mix.
        ''' </summary>
        Public Overloads Sub write_esito_refertiAsync(ByVal token As String, ByVal keycartella As String, ByVal esito As esito, ByVal userState As Object)
            If (Me.write_esito_refertiOperationCompleted Is Nothing) Then
                Me.write_esito_refertiOperationCompleted = AddressOf Me.Onwrite_esito_refertiOperationCompleted
            End If
            ' Completion is routed to Onwrite_esito_refertiOperationCompleted, not to the
            ' write_esito handler.
            Me.InvokeAsync("write_esito_referti", New Object() {token, keycartella, esito}, Me.write_esito_refertiOperationCompleted, userState)
        End Sub
        
        Private Sub Onwrite_esito_refertiOperationCompleted(ByVal arg As Object)
            ' Raises write_esito_refertiCompleted only when it has subscribers.
            If (Not (Me.write_esito_refertiCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent write_esito_refertiCompleted(Me, New write_esito_refertiCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends a patologia record and returns the service's reply string.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:FIMMGwsdl#write_patologia", RequestNamespace:="urn:FIMMGwsdl", ResponseNamespace:="urn:FIMMGwsdl")>  _
        Public Function write_patologia(ByVal token As String, ByVal keycartella As String, ByVal patologia As patologia) As <System.Xml.Serialization.SoapElementAttribute("return")> String
            ' The patologia argument sits third, after the token and the keycartella.
            Dim results() As Object = Me.Invoke("write_patologia", New Object() {token, keycartella, patologia})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub write_patologiaAsync(ByVal token As String, ByVal keycartella As String, ByVal patologia As patologia)
            Me.write_patologiaAsync(token, keycartella, patologia, Nothing)
        End Sub
        
        ''' <summary>
        ''' First use stores the handler delegate for write_patologia on this instance.
        ''' </summary>
        Public Overloads Sub write_patologiaAsync(ByVal token As String, ByVal keycartella As String, ByVal patologia As patologia, ByVal userState As Object)
            If (Me.write_patologiaOperationCompleted Is Nothing) Then
                Me.write_patologiaOperationCompleted = AddressOf Me.Onwrite_patologiaOperationCompleted
            End If
            ' Returns immediately. The reply is delivered by write_patologiaCompleted.
            Me.InvokeAsync("write_patologia", New Object() {token, keycartella, patologia}, Me.write_patologiaOperationCompleted, userState)
        End Sub
        
        Private Sub Onwrite_patologiaOperationCompleted(ByVal arg As Object)
            ' Discards the outcome when no handler is registered.
            If (Not (Me.write_patologiaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent write_patologiaCompleted(Me, New write_patologiaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends a diario entry and returns the reply string unchanged.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:FIMMGwsdl#write_diario", RequestNamespace:="urn:FIMMGwsdl", ResponseNamespace:="urn:FIMMGwsdl")>  _
        Public Function write_diario(ByVal token As String, ByVal keycartella As String, ByVal diario As diario) As <System.Xml.Serialization.SoapElementAttribute("return")> String
            ' Synchronous request. The calling thread waits for the SOAP response.
            Dim results() As Object = Me.Invoke("write_diario", New Object() {token, keycartella, diario})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub write_diarioAsync(ByVal token As String, ByVal keycartella As String, ByVal diario As diario)
            Me.write_diarioAsync(token, keycartella, diario, Nothing)
        End Sub
        
        ''' <summary>
        ''' Caches Onwrite_diarioOperationCompleted in write_diarioOperationCompleted on first call.
        ''' </summary>
        Public Overloads Sub write_diarioAsync(ByVal token As String, ByVal keycartella As String, ByVal diario As diario, ByVal userState As Object)
            If (Me.write_diarioOperationCompleted Is Nothing) Then
                Me.write_diarioOperationCompleted = AddressOf Me.Onwrite_diarioOperationCompleted
            End If
            ' The argument layout is identical to write_diario, so the async and sync paths
            ' produce the same envelope.
            Me.InvokeAsync("write_diario", New Object() {token, keycartella, diario}, Me.write_diarioOperationCompleted, userState)
        End Sub
        
        Private Sub Onwrite_diarioOperationCompleted(ByVal arg As Object)
            ' Handler runs only if write_diarioCompleted has subscribers.
            If (Not (Me.write_diarioCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent write_diarioCompleted(Me, New write_diarioCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The VB parameter is a scadenziari object, while the operation name sent on the wire is
        ''' write_scadenziario.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:FIMMGwsdl#write_scadenziario", RequestNamespace:="urn:FIMMGwsdl", ResponseNamespace:="urn:FIMMGwsdl")>  _
        Public Function write_scadenziario(ByVal token As String, ByVal keycartella As String, ByVal scadenziari As scadenziari) As <System.Xml.Serialization.SoapElementAttribute("return")> String
            ' The array element must be the scadenziari object itself, placed third, to match the
            ' signature.
            Dim results() As Object = Me.Invoke("write_scadenziario", New Object() {token, keycartella, scadenziari})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub write_scadenziarioAsync(ByVal token As String, ByVal keycartella As String, ByVal scadenziari As scadenziari)
            Me.write_scadenziarioAsync(token, keycartella, scadenziari, Nothing)
        End Sub
        
        ''' <summary>
        ''' Lazy delegate setup, shared by every later write_scadenziarioAsync call on this proxy.
        ''' </summary>
        Public Overloads Sub write_scadenziarioAsync(ByVal token As String, ByVal keycartella As String, ByVal scadenziari As scadenziari, ByVal userState As Object)
            If (Me.write_scadenziarioOperationCompleted Is Nothing) Then
                Me.write_scadenziarioOperationCompleted = AddressOf Me.Onwrite_scadenziarioOperationCompleted
            End If
            ' Starts the request asynchronously, passing userState through to the completion
            ' event.
            Me.InvokeAsync("write_scadenziario", New Object() {token, keycartella, scadenziari}, Me.write_scadenziarioOperationCompleted, userState)
        End Sub
        
        Private Sub Onwrite_scadenziarioOperationCompleted(ByVal arg As Object)
            ' Without handlers, the scadenziario outcome is dropped here.
            If (Not (Me.write_scadenziarioCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent write_scadenziarioCompleted(Me, New write_scadenziarioCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' XmlSerializer maps xsd:integer to String because the type has no fixed range.
        ''' id_tipodocumento, id_esito and the return value therefore travel as digit strings such
        ''' as "3" and are not range-checked here. data_documeto is written as xsd:date, so only its
        ''' date part is sent. referto is base64-encoded, so 3000 bytes become 4000 characters in
        ''' the envelope.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:FIMMGwsdl#invio_RefertoPaziente", RequestNamespace:="urn:FIMMGwsdl", ResponseNamespace:="urn:FIMMGwsdl")>  _
        Public Function invio_RefertoPaziente(ByVal token As String, ByVal keycartella As String, ByVal id_referto As String, ByVal id_paziente As String, <System.Xml.Serialization.SoapElementAttribute(DataType:="integer")> ByVal id_tipodocumento As String, ByVal identificativo As String, <System.Xml.Serialization.SoapElementAttribute(DataType:="date")> ByVal data_documeto As Date, <System.Xml.Serialization.SoapElementAttribute(DataType:="base64Binary")> ByVal referto() As Byte, <System.Xml.Serialization.SoapElementAttribute(DataType:="integer")> ByVal id_esito As String) As <System.Xml.Serialization.SoapElementAttribute("return", DataType:="integer")> String
            ' The nine arguments must keep exactly this order. For example, swapping id_referto
            ' and id_paziente would send each value under the other element name without any
            ' error.
            Dim results() As Object = Me.Invoke("invio_RefertoPaziente", New Object() {token, keycartella, id_referto, id_paziente, id_tipodocumento, identificativo, data_documeto, referto, id_esito})
            ' The integer result arrives as a String. Callers that need a number must parse it
            ' themselves.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Forwards the nine arguments with Nothing for userState. The DataType markings come from
        ''' the synchronous function's attributes, which Invoke and InvokeAsync both read.
        ''' </summary>
        Public Overloads Sub invio_RefertoPazienteAsync(ByVal token As String, ByVal keycartella As String, ByVal id_referto As String, ByVal id_paziente As String, ByVal id_tipodocumento As String, ByVal identificativo As String, ByVal data_documeto As Date, ByVal referto() As Byte, ByVal id_esito As String)
            Me.invio_RefertoPazienteAsync(token, keycartella, id_referto, id_paziente, id_tipodocumento, identificativo, data_documeto, referto, id_esito, Nothing)
        End Sub
        
        ''' <summary>
        ''' The whole referto byte array is held in memory and encoded into a single request.
        ''' Nothing is streamed.
        ''' </summary>
        Public Overloads Sub invio_RefertoPazienteAsync(ByVal token As String, ByVal keycartella As String, ByVal id_referto As String, ByVal id_paziente As String, ByVal id_tipodocumento As String, ByVal identificativo As String, ByVal data_documeto As Date, ByVal referto() As Byte, ByVal id_esito As String, ByVal userState As Object)
            If (Me.invio_RefertoPazienteOperationCompleted Is Nothing) Then
                Me.invio_RefertoPazienteOperationCompleted = AddressOf Me.Oninvio_RefertoPazienteOperationCompleted
            End If
            ' The argument array mirrors the synchronous invio_RefertoPaziente element for
            ' element.
            Me.InvokeAsync("invio_RefertoPaziente", New Object() {token, keycartella, id_referto, id_paziente, id_tipodocumento, identificativo, data_documeto, referto, id_esito}, Me.invio_RefertoPazienteOperationCompleted, userState)
        End Sub
        
        Private Sub Oninvio_RefertoPazienteOperationCompleted(ByVal arg As Object)
            ' Skips building args when invio_RefertoPazienteCompleted has no subscribers.
            If (Not (Me.invio_RefertoPazienteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The wrapped Results still carry the integer reply as a string.
                RaiseEvent invio_RefertoPazienteCompleted(Me, New invio_RefertoPazienteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Every measurement field, including RR, QT, QTc, Hz and their _DEV companions, is an
        ''' untyped String. Values go out exactly as the caller formatted them, including any
        ''' decimal separator. The reply is an xsd:integer, received as a String.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:FIMMGwsdl#invio_DatiReferto", RequestNamespace:="urn:FIMMGwsdl", ResponseNamespace:="urn:FIMMGwsdl")>  _
        Public Function invio_DatiReferto(ByVal token As String, ByVal keycartella As String, ByVal id_referto As String, ByVal id_paziente As String, ByVal nelettrodi As String, ByVal RR As String, ByVal RR_DEV As String, ByVal QT As String, ByVal QT_DEV As String, ByVal QTc As String, ByVal QTc_DEV As String, ByVal Hz As String, ByVal Hz_DEV As String, ByVal anamnesi As String, ByVal stato As String) As <System.Xml.Serialization.SoapElementAttribute("return", DataType:="integer")> String
            ' Fifteen positional arguments. Their order must match the parameter list, or values
            ' land under the wrong element names.
            Dim results() As Object = Me.Invoke("invio_DatiReferto", New Object() {token, keycartella, id_referto, id_paziente, nelettrodi, RR, RR_DEV, QT, QT_DEV, QTc, QTc_DEV, Hz, Hz_DEV, anamnesi, stato})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub invio_DatiRefertoAsync(ByVal token As String, ByVal keycartella As String, ByVal id_referto As String, ByVal id_paziente As String, ByVal nelettrodi As String, ByVal RR As String, ByVal RR_DEV As String, ByVal QT As String, ByVal QT_DEV As String, ByVal QTc As String, ByVal QTc_DEV As String, ByVal Hz As String, ByVal Hz_DEV As String, ByVal anamnesi As String, ByVal stato As String)
            Me.invio_DatiRefertoAsync(token, keycartella, id_referto, id_paziente, nelettrodi, RR, RR_DEV, QT, QT_DEV, QTc, QTc_DEV, Hz, Hz_DEV, anamnesi, stato, Nothing)
        End Sub
        
        ''' <summary>
        ''' The long parameter list is passed through unchanged, and userState is appended as the
        ''' sixteenth argument of this overload.
        ''' </summary>
        Public Overloads Sub invio_DatiRefertoAsync(ByVal token As String, ByVal keycartella As String, ByVal id_referto As String, ByVal id_paziente As String, ByVal nelettrodi As String, ByVal RR As String, ByVal RR_DEV As String, ByVal QT As String, ByVal QT_DEV As String, ByVal QTc As String, ByVal QTc_DEV As String, ByVal Hz As String, ByVal Hz_DEV As String, ByVal anamnesi As String, ByVal stato As String, ByVal userState As Object)
            If (Me.invio_DatiRefertoOperationCompleted Is Nothing) Then
                Me.invio_DatiRefertoOperationCompleted = AddressOf Me.Oninvio_DatiRefertoOperationCompleted
            End If
            ' Same fifteen-element array as the blocking call, sent without waiting.
            Me.InvokeAsync("invio_DatiReferto", New Object() {token, keycartella, id_referto, id_paziente, nelettrodi, RR, RR_DEV, QT, QT_DEV, QTc, QTc_DEV, Hz, Hz_DEV, anamnesi, stato}, Me.invio_DatiRefertoOperationCompleted, userState)
        End Sub
        
        Private Sub Oninvio_DatiRefertoOperationCompleted(ByVal arg As Object)
            ' Raises invio_DatiRefertoCompleted only if handlers are attached.
            If (Not (Me.invio_DatiRefertoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent invio_DatiRefertoCompleted(Me, New invio_DatiRefertoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Only id_tipodocumento is tagged xsd:integer, and id_esito goes out as a plain string.
        ''' The response is deserialized into an elenco_referti object, not a string.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:FIMMGwsdl#elenco_RefertiPaziente", RequestNamespace:="urn:FIMMGwsdl", ResponseNamespace:="urn:FIMMGwsdl")>  _
        Public Function elenco_RefertiPaziente(ByVal token As String, ByVal keycartella As String, ByVal id_paziente As String, ByVal id_esito As String, <System.Xml.Serialization.SoapElementAttribute(DataType:="integer")> ByVal id_tipodocumento As String) As <System.Xml.Serialization.SoapElementAttribute("return")> elenco_referti
            Dim results() As Object = Me.Invoke("elenco_RefertiPaziente", New Object() {token, keycartella, id_paziente, id_esito, id_tipodocumento})
            ' The cast relies on the serializer having built elenco_referti from the return
            ' element. A Nothing result passes through as Nothing.
            Return CType(results(0),elenco_referti)
        End Function
        
        ''' <summary>
        ''' Convenience overload that passes Nothing as userState.
        ''' </summary>
        Public Overloads Sub elenco_RefertiPazienteAsync(ByVal token As String, ByVal keycartella As String, ByVal id_paziente As String, ByVal id_esito As String, ByVal id_tipodocumento As String)
            Me.elenco_RefertiPazienteAsync(token, keycartella, id_paziente, id_esito, id_tipodocumento, Nothing)
        End Sub
        
        Public Overloads Sub elenco_RefertiPazienteAsync(ByVal token As String, ByVal keycartella As String, ByVal id_paziente As String, ByVal id_esito As String, ByVal id_tipodocumento As String, ByVal userState As Object)
            ' Binds Onelenco_RefertiPazienteOperationCompleted on first use and reuses it
            ' afterwards.
            If (Me.elenco_RefertiPazienteOperationCompleted Is Nothing) Then
                Me.elenco_RefertiPazienteOperationCompleted = AddressOf Me.Onelenco_RefertiPazienteOperationCompleted
            End If
            ' The list is delivered later through the completion handler, with userState echoed
            ' back. This call itself returns nothing.
            Me.InvokeAsync("elenco_RefertiPaziente", New Object() {token, keycartella, id_paziente, id_esito, id_tipodocumento}, Me.elenco_RefertiPazienteOperationCompleted, userState)
        End Sub
        
    End Class
    
End Namespace
