' Wraps a SOAP web service in the urn:FIMMGwsdl namespace as a client class, with one group of
' methods per remote search or write operation. Each synchronous function hands Invoke the
' operation name and an argument array in parameter order, then casts the first result slot to the
' declared return type. Each operation also has two async overloads: the short one passes Nothing
' as userState to the long one. The long one caches a completion callback in a field and starts
' InvokeAsync, whose private handler raises that operation's Completed event. Attach a handler to
' that event before starting the async call, or the outcome is discarded.
Option Strict Off
Option Explicit On

Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace it.sellelor.cloudtest
    
    Partial Public Class FIMMGwsdl
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        '''<remarks/>
        Public Overloads Sub search_pazienti_smallAsync(ByVal token As String, ByVal keycartella As String, ByVal id_paziente As String, ByVal cognome As String, ByVal nome As String, ByVal cfpaziente As String, ByVal datadinascita As String, ByVal tiporicerca As String, ByVal utentisel As utentisel)
            ' Passing Nothing as userState means the completion event reports a null UserState, so
            ' this call cannot be told apart from other pending calls. CancelAsync also cannot
            ' target it by state object.
            Me.search_pazienti_smallAsync(token, keycartella, id_paziente, cognome, nome, cfpaziente, datadinascita, tiporicerca, utentisel, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub search_pazienti_smallAsync(ByVal token As String, ByVal keycartella As String, ByVal id_paziente As String, ByVal cognome As String, ByVal nome As String, ByVal cfpaziente As String, ByVal datadinascita As String, ByVal tiporicerca As String, ByVal utentisel As utentisel, ByVal userState As Object)
            ' The delegate is created only on the first async call and then kept in the field, so
            ' later search_pazienti_small calls reuse the same SendOrPostCallback instead of
            ' allocating one per request.
            If (Me.search_pazienti_smallOperationCompleted Is Nothing) Then
                Me.search_pazienti_smallOperationCompleted = AddressOf Me.Onsearch_pazienti_smallOperationCompleted
            End If
            ' InvokeAsync finds the operation by this exact string, so renaming the method without
            ' changing the literal fails at run time. The nine values go in parameter order: with
            ' tiporicerca "A" and utentisel u, the array is {token, keycartella, id_paziente,
            ' cognome, nome, cfpaziente, datadinascita, "A", u}.
            Me.InvokeAsync("search_pazienti_small", New Object() {token, keycartella, id_paziente, cognome, nome, cfpaziente, datadinascita, tiporicerca, utentisel}, Me.search_pazienti_smallOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Called by the base class when the request ends, on the synchronization context captured
        ''' when InvokeAsync started; for example, back on the UI thread in a Windows Forms app.
        ''' </summary>
        Private Sub Onsearch_pazienti_smallOperationCompleted(ByVal arg As Object)
            ' Not binds more loosely than Is, so this reads as Not (event Is Nothing). The event
            ' is raised only when a handler is attached; otherwise the result and any fault are
            ' dropped silently.
            If (Not (Me.search_pazienti_smallCompletedEvent) Is Nothing) Then
                ' The cast assumes the base class always passes an InvokeCompletedEventArgs; any
                ' other object would raise InvalidCastException here, on the callback thread.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Server faults and cancellation are not thrown at this point. They reach
                ' subscribers through Error and Cancelled, next to the raw Results array and the
                ' caller's UserState.
                RaiseEvent search_pazienti_smallCompleted(Me, New search_pazienti_smallCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:FIMMGwsdl#search_medico", RequestNamespace:="urn:FIMMGwsdl", ResponseNamespace:="urn:FIMMGwsdl")>  _
        Public Function search_medico(ByVal token As String, ByVal keycartella As String, ByVal id_utente As String) As <System.Xml.Serialization.SoapElementAttribute("return")> utentisel
            ' The SOAP RPC attribute makes Invoke send SOAPAction urn:FIMMGwsdl#search_medico with
            ' encoded parameters. A SOAP fault from the server surfaces as a SoapException thrown
            ' from this line, and network failures propagate as WebException.
            Dim results() As Object = Me.Invoke("search_medico", New Object() {token, keycartella, id_utente})
            ' Slot 0 holds the response element named "return". A nil value there casts to
            ' Nothing, so callers should null-check the utentisel before reading it.
            Return CType(results(0),utentisel)
        End Function
        
        '''<remarks/>
        Public Overloads Sub search_medicoAsync(ByVal token As String, ByVal keycartella As String, ByVal id_utente As String)
            ' Delegates with a null userState; the caller learns of completion only through the
            ' search_medicoCompleted event.
            Me.search_medicoAsync(token, keycartella, id_utente, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub search_medicoAsync(ByVal token As String, ByVal keycartella As String, ByVal id_utente As String, ByVal userState As Object)
            ' The null check keeps the cached delegate from being rebuilt on every call. The field
            ' is not locked, so two first calls racing from different threads may each assign one;
            ' either delegate points to the same handler.
            If (Me.search_medicoOperationCompleted Is Nothing) Then
                Me.search_medicoOperationCompleted = AddressOf Me.Onsearch_medicoOperationCompleted
            End If
            ' For search_medico("t", "k", "7"), the payload is {"t", "k", "7"}, matching the three
            ' parameters of the synchronous search_medico one by one.
            Me.InvokeAsync("search_medico", New Object() {token, keycartella, id_utente}, Me.search_medicoOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Turns the generic completion data into search_medicoCompletedEventArgs so that
        ''' subscribers receive this operation's own event type.
        ''' </summary>
        Private Sub Onsearch_medicoOperationCompleted(ByVal arg As Object)
            ' With no subscriber, a failed search_medico leaves no trace, because nothing reads
            ' invokeArgs.Error.
            If (Not (Me.search_medicoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The sender is this proxy instance, so one handler can serve several proxies and
                ' still tell which one finished.
                RaiseEvent search_medicoCompleted(Me, New search_medicoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:FIMMGwsdl#search_status_paziente", RequestNamespace:="urn:FIMMGwsdl", ResponseNamespace:="urn:FIMMGwsdl")>  _
        Public Function search_status_paziente(ByVal token As String, ByVal keycartella As String, ByVal id_paziente As String) As <System.Xml.Serialization.SoapElementAttribute("return")> statusPaziente
            ' The argument order {token, keycartella, id_paziente} is positional: swapping two
            ' string arguments still compiles, but the server then reads each value as the other
            ' parameter.
            Dim results() As Object = Me.Invoke("search_status_paziente", New Object() {token, keycartella, id_paziente})
            ' A nil or missing "return" element becomes Nothing after the cast instead of an
            ' exception.
            Return CType(results(0),statusPaziente)
        End Function
        
        '''<remarks/>
        Public Overloads Sub search_status_pazienteAsync(ByVal token As String, ByVal keycartella As String, ByVal id_paziente As String)
            ' Same forwarding pattern as the other operations; the completion event carries a null
            ' UserState.
            Me.search_status_pazienteAsync(token, keycartella, id_paziente, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub search_status_pazienteAsync(ByVal token As String, ByVal keycartella As String, ByVal id_paziente As String, ByVal userState As Object)
            ' Each operation keeps its own callback field, so starting search_status_paziente does
            ' not touch the delegates of other operations.
            If (Me.search_status_pazienteOperationCompleted Is Nothing) Then
                Me.search_status_pazienteOperationCompleted = AddressOf Me.Onsearch_status_pazienteOperationCompleted
            End If
            ' userState is carried unchanged to the completion event; passing a distinct object
            ' per call lets one handler match replies to requests when several are pending.
            Me.InvokeAsync("search_status_paziente", New Object() {token, keycartella, id_paziente}, Me.search_status_pazienteOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Invoked once per finished search_status_paziente request, whether it succeeded, failed
        ''' or was cancelled.
        ''' </summary>
        Private Sub Onsearch_status_pazienteOperationCompleted(ByVal arg As Object)
            ' Checked on each completion, so a handler attached after the call started but before
            ' it finished still receives the result.
            If (Not (Me.search_status_pazienteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are copied across as they are; any
                ' unwrapping of the statusPaziente value is left to the event-args type.
                RaiseEvent search_status_pazienteCompleted(Me, New search_status_pazienteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:FIMMGwsdl#search_diari", RequestNamespace:="urn:FIMMGwsdl", ResponseNamespace:="urn:FIMMGwsdl")>  _
        Public Function search_diari(ByVal token As String, ByVal keycartella As String, ByVal id_paziente As String) As <System.Xml.Serialization.SoapElementAttribute("return")> diari
            ' Blocks the calling thread until the diari response arrives or the base class's
            ' Timeout expires. Use search_diariAsync where blocking is not acceptable, for example
            ' on a UI thread.
            Dim results() As Object = Me.Invoke("search_diari", New Object() {token, keycartella, id_paziente})
            ' The diari object is whatever the deserializer built from the "return" element; this
            ' line adds no validation.
            Return CType(results(0),diari)
        End Function
        
        '''<remarks/>
        Public Overloads Sub search_diariAsync(ByVal token As String, ByVal keycartella As String, ByVal id_paziente As String)
            ' Convenience overload: identical to calling search_diariAsync with userState Nothing.
            Me.search_diariAsync(token, keycartella, id_paziente, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub search_diariAsync(ByVal token As String, ByVal keycartella As String, ByVal id_paziente As String, ByVal userState As Object)
            ' The cached delegate binds to this instance, so each proxy object keeps its own
            ' completion routing.
            If (Me.search_diariOperationCompleted Is Nothing) Then
                Me.search_diariOperationCompleted = AddressOf Me.Onsearch_diariOperationCompleted
            End If
            ' The request is queued and the method returns at once. Exceptions during the call are
            ' reported later through the completion event, not thrown here.
            Me.InvokeAsync("search_diari", New Object() {token, keycartella, id_paziente}, Me.search_diariOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises search_diariCompleted only when a handler is attached.
        ''' </summary>
        Private Sub Onsearch_diariOperationCompleted(ByVal arg As Object)
            If (Not (Me.search_diariCompletedEvent) Is Nothing) Then
                ' The cast relies on the base class always delivering InvokeCompletedEventArgs for
                ' InvokeAsync completions.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' A cancelled call still raises the event with Cancelled set to True, so handlers
                ' should check Cancelled and Error before reading results.
                RaiseEvent search_diariCompleted(Me, New search_diariCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:FIMMGwsdl#search_allergie", RequestNamespace:="urn:FIMMGwsdl", ResponseNamespace:="urn:FIMMGwsdl")>  _
        Public Function search_allergie(ByVal token As String, ByVal keycartella As String, ByVal id_paziente As String) As <System.Xml.Serialization.SoapElementAttribute("return")> allergie
            ' Same three-argument lookup shape as search_diari and search_ricoveri; only the
            ' operation name and return type differ.
            Dim results() As Object = Me.Invoke("search_allergie", New Object() {token, keycartella, id_paziente})
            ' The result is cast to allergie. Because the deserializer already builds that type
            ' from the response mapping, the cast only narrows from Object.
            Return CType(results(0),allergie)
        End Function
        
        '''<remarks/>
        Public Overloads Sub search_allergieAsync(ByVal token As String, ByVal keycartella As String, ByVal id_paziente As String)
            ' Null userState again; use the four-argument overload when several search_allergie
            ' calls may overlap.
            Me.search_allergieAsync(token, keycartella, id_paziente, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub search_allergieAsync(ByVal token As String, ByVal keycartella As String, ByVal id_paziente As String, ByVal userState As Object)
            ' Lazily bound so the delegate is built only for operations the program actually calls
            ' asynchronously.
            If (Me.search_allergieOperationCompleted Is Nothing) Then
                Me.search_allergieOperationCompleted = AddressOf Me.Onsearch_allergieOperationCompleted
            End If
            ' The operation name string and the argument count (three) must match the synchronous
            ' search_allergie signature; a mismatch fails when the request is serialized.
            Me.InvokeAsync("search_allergie", New Object() {token, keycartella, id_paziente}, Me.search_allergieOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Bridges the base class's untyped callback to the public search_allergieCompleted event.
        ''' </summary>
        Private Sub Onsearch_allergieOperationCompleted(ByVal arg As Object)
            ' Skips work entirely when no handler is attached, including building the event args.
            If (Not (Me.search_allergieCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error holds the exception, such as a SoapException for a server fault, that the
                ' synchronous call would have thrown.
                RaiseEvent search_allergieCompleted(Me, New search_allergieCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:FIMMGwsdl#search_ricoveri", RequestNamespace:="urn:FIMMGwsdl", ResponseNamespace:="urn:FIMMGwsdl")>  _
        Public Function search_ricoveri(ByVal token As String, ByVal keycartella As String, ByVal id_paziente As String) As <System.Xml.Serialization.SoapElementAttribute("return")> ricoveri
            ' Sends SOAPAction urn:FIMMGwsdl#search_ricoveri; request and response elements use
            ' the urn:FIMMGwsdl namespace set in the attribute.
            Dim results() As Object = Me.Invoke("search_ricoveri", New Object() {token, keycartella, id_paziente})
            ' Returns Nothing when the response's "return" element is nil.
            Return CType(results(0),ricoveri)
        End Function
        
        '''<remarks/>
        Public Overloads Sub search_ricoveriAsync(ByVal token As String, ByVal keycartella As String, ByVal id_paziente As String)
            ' Forwards with userState Nothing.
            Me.search_ricoveriAsync(token, keycartella, id_paziente, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub search_ricoveriAsync(ByVal token As String, ByVal keycartella As String, ByVal id_paziente As String, ByVal userState As Object)
            ' Caches the callback on first use, as the other operations do.
            If (Me.search_ricoveriOperationCompleted Is Nothing) Then
                Me.search_ricoveriOperationCompleted = AddressOf Me.Onsearch_ricoveriOperationCompleted
            End If
            ' For id_paziente "12", the three-item array {token, keycartella, "12"} is serialized
            ' in that order as the RPC parameters.
            Me.InvokeAsync("search_ricoveri", New Object() {token, keycartella, id_paziente}, Me.search_ricoveriOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for search_ricoveri; it runs on the context captured by InvokeAsync.
        ''' </summary>
        Private Sub Onsearch_ricoveriOperationCompleted(ByVal arg As Object)
            ' No subscriber means the ricoveri result is discarded.
            If (Not (Me.search_ricoveriCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The typed args keep the raw Results array, in which slot 0 is the ricoveri
                ' value.
                RaiseEvent search_ricoveriCompleted(Me, New search_ricoveriCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:FIMMGwsdl#search_scadenziari", RequestNamespace:="urn:FIMMGwsdl", ResponseNamespace:="urn:FIMMGwsdl")>  _
        Public Function search_scadenziari(ByVal token As String, ByVal keycartella As String, ByVal id_paziente As String) As <System.Xml.Serialization.SoapElementAttribute("return")> scadenziari
            ' Uses the same three string parameters as the other per-patient searches; the server
            ' tells them apart only by the operation name and SOAPAction.
            Dim results() As Object = Me.Invoke("search_scadenziari", New Object() {token, keycartella, id_paziente})
            ' The cast assumes the response slot holds scadenziari or is nil.
            Return CType(results(0),scadenziari)
        End Function
        
        '''<remarks/>
        Public Overloads Sub search_scadenziariAsync(ByVal token As String, ByVal keycartella As String, ByVal id_paziente As String)
            ' Short overload; completion events from it carry UserState Nothing.
            Me.search_scadenziariAsync(token, keycartella, id_paziente, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub search_scadenziariAsync(ByVal token As String, ByVal keycartella As String, ByVal id_paziente As String, ByVal userState As Object)
            ' Caches the scadenziari callback in its own field.
            If (Me.search_scadenziariOperationCompleted Is Nothing) Then
                Me.search_scadenziariOperationCompleted = AddressOf Me.Onsearch_scadenziariOperationCompleted
            End If
            ' Returns immediately; the outcome arrives through search_scadenziariCompleted.
            Me.InvokeAsync("search_scadenziari", New Object() {token, keycartella, id_paziente}, Me.search_scadenziariOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Turns completion data into search_scadenziariCompletedEventArgs.
        ''' </summary>
        Private Sub Onsearch_scadenziariOperationCompleted(ByVal arg As Object)
            ' Raises the event only when a handler is attached.
            If (Not (Me.search_scadenziariCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Cancellation and errors travel in the args, not as exceptions.
                RaiseEvent search_scadenziariCompleted(Me, New search_scadenziariCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:FIMMGwsdl#write", RequestNamespace:="urn:FIMMGwsdl", ResponseNamespace:="urn:FIMMGwsdl")>  _
        Public Function write(ByVal token As String, ByVal keycartella As String, ByVal cartella As cartella) As <System.Xml.Serialization.SoapElementAttribute("return")> String
            ' Sends a whole cartella object as the third RPC parameter; the serializer encodes its
            ' members according to the type's SOAP mapping.
            Dim results() As Object = Me.Invoke("write", New Object() {token, keycartella, cartella})
            ' The write operations return a plain string from the "return" element; this code
            ' gives no meaning to its content.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub writeAsync(ByVal token As String, ByVal keycartella As String, ByVal cartella As cartella)
            ' Forwards with userState Nothing.
            Me.writeAsync(token, keycartella, cartella, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub writeAsync(ByVal token As String, ByVal keycartella As String, ByVal cartella As cartella, ByVal userState As Object)
            ' The write operation gets its own cached callback field.
            If (Me.writeOperationCompleted Is Nothing) Then
                Me.writeOperationCompleted = AddressOf Me.OnwriteOperationCompleted
            End If
            ' The cartella reference is placed in the array as it is, so changes to it made before
            ' the request is actually serialized could be sent.
            Me.InvokeAsync("write", New Object() {token, keycartella, cartella}, Me.writeOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises writeCompleted with the string reply or the error.
        ''' </summary>
        Private Sub OnwriteOperationCompleted(ByVal arg As Object)
            ' Without a handler, a failed write goes unnoticed.
            If (Not (Me.writeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error is set on failure; the string reply is meaningful only when Error is
                ' Nothing and Cancelled is False.
                RaiseEvent writeCompleted(Me, New writeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:FIMMGwsdl#write_periodoassistenza", RequestNamespace:="urn:FIMMGwsdl", ResponseNamespace:="urn:FIMMGwsdl")>  _
        Public Function write_periodoassistenza(ByVal token As String, ByVal keycartella As String, ByVal periodoassistenza As periodoassistenza) As <System.Xml.Serialization.SoapElementAttribute("return")> String
            ' Same shape as write, with a periodoassistenza object as the third parameter.
            Dim results() As Object = Me.Invoke("write_periodoassistenza", New Object() {token, keycartella, periodoassistenza})
            ' Casts the string reply; Nothing if the server returns nil.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub write_periodoassistenzaAsync(ByVal token As String, ByVal keycartella As String, ByVal periodoassistenza As periodoassistenza)
            ' Forwards with a null userState.
            Me.write_periodoassistenzaAsync(token, keycartella, periodoassistenza, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub write_periodoassistenzaAsync(ByVal token As String, ByVal keycartella As String, ByVal periodoassistenza As periodoassistenza, ByVal userState As Object)
            ' Builds the callback once per proxy instance.
            If (Me.write_periodoassistenzaOperationCompleted Is Nothing) Then
                Me.write_periodoassistenzaOperationCompleted = AddressOf Me.Onwrite_periodoassistenzaOperationCompleted
            End If
            ' Positional array: token, keycartella, then the periodoassistenza object.
            Me.InvokeAsync("write_periodoassistenza", New Object() {token, keycartella, periodoassistenza}, Me.write_periodoassistenzaOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for write_periodoassistenza.
        ''' </summary>
        Private Sub Onwrite_periodoassistenzaOperationCompleted(ByVal arg As Object)
            ' Raises the event only when one is subscribed.
            If (Not (Me.write_periodoassistenzaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the raw completion fields on unchanged.
                RaiseEvent write_periodoassistenzaCompleted(Me, New write_periodoassistenzaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:FIMMGwsdl#write_anagrafica", RequestNamespace:="urn:FIMMGwsdl", ResponseNamespace:="urn:FIMMGwsdl")>  _
        Public Function write_anagrafica(ByVal token As String, ByVal keycartella As String, ByVal paziente As paziente) As <System.Xml.Serialization.SoapElementAttribute("return")> String
            ' Sends the paziente object under the parameter name paziente, taken from this
            ' method's signature.
            Dim results() As Object = Me.Invoke("write_anagrafica", New Object() {token, keycartella, paziente})
            ' String reply cast from slot 0.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub write_anagraficaAsync(ByVal token As String, ByVal keycartella As String, ByVal paziente As paziente)
            ' Forwards with a null userState.
            Me.write_anagraficaAsync(token, keycartella, paziente, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub write_anagraficaAsync(ByVal token As String, ByVal keycartella As String, ByVal paziente As paziente, ByVal userState As Object)
            ' Caches the anagrafica callback.
            If (Me.write_anagraficaOperationCompleted Is Nothing) Then
                Me.write_anagraficaOperationCompleted = AddressOf Me.Onwrite_anagraficaOperationCompleted
            End If
            ' Order is token, keycartella, paziente.
            Me.InvokeAsync("write_anagrafica", New Object() {token, keycartella, paziente}, Me.write_anagraficaOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Routes completion to write_anagraficaCompleted.
        ''' </summary>
        Private Sub Onwrite_anagraficaOperationCompleted(ByVal arg As Object)
            ' Skipped when no handler exists.
            If (Not (Me.write_anagraficaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Errors are delivered here rather than thrown.
                RaiseEvent write_anagraficaCompleted(Me, New write_anagraficaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:FIMMGwsdl#write_contatto", RequestNamespace:="urn:FIMMGwsdl", ResponseNamespace:="urn:FIMMGwsdl")>  _
        Public Function write_contatto(ByVal token As String, ByVal keycartella As String, ByVal contatto As contatto) As <System.Xml.Serialization.SoapElementAttribute("return")> String
            ' Writes a contatto object; it otherwise matches the other write operations.
            Dim results() As Object = Me.Invoke("write_contatto", New Object() {token, keycartella, contatto})
            ' Returns the server's string reply.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub write_contattoAsync(ByVal token As String, ByVal keycartella As String, ByVal contatto As contatto)
            ' Forwards with userState Nothing.
            Me.write_contattoAsync(token, keycartella, contatto, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub write_contattoAsync(ByVal token As String, ByVal keycartella As String, ByVal contatto As contatto, ByVal userState As Object)
            ' Lazily caches the contatto callback.
            If (Me.write_contattoOperationCompleted Is Nothing) Then
                Me.write_contattoOperationCompleted = AddressOf Me.Onwrite_contattoOperationCompleted
            End If
            ' Returns immediately; the reply comes through write_contattoCompleted.
            Me.InvokeAsync("write_contatto", New Object() {token, keycartella, contatto}, Me.write_contattoOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for write_contatto.
        ''' </summary>
        Private Sub Onwrite_contattoOperationCompleted(ByVal arg As Object)
            ' Raises the event only when subscribed.
            If (Not (Me.write_contattoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Carries Results, Error, Cancelled and UserState.
                RaiseEvent write_contattoCompleted(Me, New write_contattoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:FIMMGwsdl#write_esenzione", RequestNamespace:="urn:FIMMGwsdl", ResponseNamespace:="urn:FIMMGwsdl")>  _
        Public Function write_esenzione(ByVal token As String, ByVal keycartella As String, ByVal esenzione As esenzione) As <System.Xml.Serialization.SoapElementAttribute("return")> String
            ' Writes an esenzione object with the shared token and keycartella arguments.
            Dim results() As Object = Me.Invoke("write_esenzione", New Object() {token, keycartella, esenzione})
            ' String reply cast from the "return" slot.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub write_esenzioneAsync(ByVal token As String, ByVal keycartella As String, ByVal esenzione As esenzione)
            ' Forwards with a null userState.
            Me.write_esenzioneAsync(token, keycartella, esenzione, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub write_esenzioneAsync(ByVal token As String, ByVal keycartella As String, ByVal esenzione As esenzione, ByVal userState As Object)
            ' Caches the esenzione callback on first use.
            If (Me.write_esenzioneOperationCompleted Is Nothing) Then
                Me.write_esenzioneOperationCompleted = AddressOf Me.Onwrite_esenzioneOperationCompleted
            End If
            ' Argument order follows the synchronous signature.
            Me.InvokeAsync("write_esenzione", New Object() {token, keycartella, esenzione}, Me.write_esenzioneOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Routes completion to write_esenzioneCompleted.
        ''' </summary>
        Private Sub Onwrite_esenzioneOperationCompleted(ByVal arg As Object)
            ' Skipped without a subscriber.
            If (Not (Me.write_esenzioneCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Faults arrive in Error.
                RaiseEvent write_esenzioneCompleted(Me, New write_esenzioneCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:FIMMGwsdl#write_allergia", RequestNamespace:="urn:FIMMGwsdl", ResponseNamespace:="urn:FIMMGwsdl")>  _
        Public Function write_allergia(ByVal token As String, ByVal keycartella As String, ByVal allergia As allergia) As <System.Xml.Serialization.SoapElementAttribute("return")> String
            ' Writes a single allergia. The returned string comes from the server and is not
            ' interpreted here.
            Dim results() As Object = Me.Invoke("write_allergia", New Object() {token, keycartella, allergia})
            ' Cast of slot 0 to String.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub write_allergiaAsync(ByVal token As String, ByVal keycartella As String, ByVal allergia As allergia)
            ' Forwards with a null userState.
            Me.write_allergiaAsync(token, keycartella, allergia, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub write_allergiaAsync(ByVal token As String, ByVal keycartella As String, ByVal allergia As allergia, ByVal userState As Object)
            ' Caches the allergia callback.
            If (Me.write_allergiaOperationCompleted Is Nothing) Then
                Me.write_allergiaOperationCompleted = AddressOf Me.Onwrite_allergiaOperationCompleted
            End If
            ' Token, keycartella, then the allergia object.
            Me.InvokeAsync("write_allergia", New Object() {token, keycartella, allergia}, Me.write_allergiaOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for write_allergia.
        ''' </summary>
        Private Sub Onwrite_allergiaOperationCompleted(ByVal arg As Object)
            ' Raises the event only when subscribed.
            If (Not (Me.write_allergiaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the completion fields through.
                RaiseEvent write_allergiaCompleted(Me, New write_allergiaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:FIMMGwsdl#write_stiledivita", RequestNamespace:="urn:FIMMGwsdl", ResponseNamespace:="urn:FIMMGwsdl")>  _
        Public Function write_stiledivita(ByVal token As String, ByVal keycartella As String, ByVal stiledivita As stiledivita) As <System.Xml.Serialization.SoapElementAttribute("return")> String
            ' Writes a stiledivita object.
            Dim results() As Object = Me.Invoke("write_stiledivita", New Object() {token, keycartella, stiledivita})
            ' String reply.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub write_stiledivitaAsync(ByVal token As String, ByVal keycartella As String, ByVal stiledivita As stiledivita)
            ' Forwards with a null userState.
            Me.write_stiledivitaAsync(token, keycartella, stiledivita, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub write_stiledivitaAsync(ByVal token As String, ByVal keycartella As String, ByVal stiledivita As stiledivita, ByVal userState As Object)
            ' Caches the stiledivita callback.
            If (Me.write_stiledivitaOperationCompleted Is Nothing) Then
                Me.write_stiledivitaOperationCompleted = AddressOf Me.Onwrite_stiledivitaOperationCompleted
            End If
            ' Returns at once; the result arrives by event.
            Me.InvokeAsync("write_stiledivita", New Object() {token, keycartella, stiledivita}, Me.write_stiledivitaOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for write_stiledivita.
        ''' </summary>
        Private Sub Onwrite_stiledivitaOperationCompleted(ByVal arg As Object)
            ' Skipped when there is no handler.
            If (Not (Me.write_stiledivitaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Errors and cancellation travel in the args.
                RaiseEvent write_stiledivitaCompleted(Me, New write_stiledivitaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:FIMMGwsdl#write_ricovero", RequestNamespace:="urn:FIMMGwsdl", ResponseNamespace:="urn:FIMMGwsdl")>  _
        Public Function write_ricovero(ByVal token As String, ByVal keycartella As String, ByVal ricovero As ricovero) As <System.Xml.Serialization.SoapElementAttribute("return")> String
            ' Writes a ricovero object through the same RPC path as the other writes.
            Dim results() As Object = Me.Invoke("write_ricovero", New Object() {token, keycartella, ricovero})
            ' String reply cast from slot 0.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub write_ricoveroAsync(ByVal token As String, ByVal keycartella As String, ByVal ricovero As ricovero)
            ' Forwards with a null userState.
            Me.write_ricoveroAsync(token, keycartella, ricovero, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub write_ricoveroAsync(ByVal token As String, ByVal keycartella As String, ByVal ricovero As ricovero, ByVal userState As Object)
            ' Binds Onwrite_ricoveroOperationCompleted once and caches it in the field.
            If (Me.write_ricoveroOperationCompleted Is Nothing) Then
                Me.write_ricoveroOperationCompleted = AddressOf Me.Onwrite_ricoveroOperationCompleted
            End If
            ' Three-item array in parameter order; completion is reported through the cached
            ' callback.
            Me.InvokeAsync("write_ricovero", New Object() {token, keycartella, ricovero}, Me.write_ricoveroOperationCompleted, userState)
        End Sub
        
    End Class
    
End Namespace
