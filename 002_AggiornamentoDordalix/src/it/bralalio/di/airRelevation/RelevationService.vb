Namespace it.bralalio.di.airRelevation

    ''' <summary>
    ''' SOAP client for the RelevationServiceSoapBinding. Every operation follows one pattern: a
    ''' blocking method, two Async overloads, a lazily created completion callback and a public
    ''' Completed event. Renaming an operation string breaks the call, because the string must equal
    ''' the SOAP operation name.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="RelevationServiceSoapBinding", [Namespace]:="http://air.di.bralalio.it/")>  _
    Public Class RelevationService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        ''' <summary>
        ''' Completion callbacks are created on the first Async call of each operation and then
        ''' reused. Until then they stay Nothing.
        ''' </summary>
        Private doWriteYearlyPatientDataOperationCompleted As System.Threading.SendOrPostCallback

        ''' <summary>
        ''' Each of these ten callback fields belongs to one operation and points at that
        ''' operation's own On...OperationCompleted method. Pairing a field with the wrong method
        ''' would raise another operation's Completed event.
        ''' </summary>
        Private doEndRelevationOperationCompleted As System.Threading.SendOrPostCallback

        Private doWriteSemestralPatientDataOperationCompleted As System.Threading.SendOrPostCallback

        Private getCurrentPeriodOperationCompleted As System.Threading.SendOrPostCallback

        Private getVersionOperationCompleted As System.Threading.SendOrPostCallback

        Private doWritePatientsNumberOperationCompleted As System.Threading.SendOrPostCallback

        Private doWriteQuarter1PatientDataOperationCompleted As System.Threading.SendOrPostCallback

        Private doWriteStartUpPatientDataOperationCompleted As System.Threading.SendOrPostCallback

        Private getAuthorizationTokenOperationCompleted As System.Threading.SendOrPostCallback

        Private doWriteQuarter3PatientDataOperationCompleted As System.Threading.SendOrPostCallback

        ''' <summary>
        ''' This flag is False in one state only: the constructor found a local endpoint and turned
        ''' default credentials on by itself. The UseDefaultCredentials setter and the non-local
        ''' constructor branch both make it True. Nothing shown turns it back to False, so once it
        ''' is True the Url setter stops adjusting credentials.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean

        ''' <summary>
        ''' The endpoint is read from application settings. Assigning through Me.Url runs the
        ''' shadowing setter below. At that moment MyBase.Url has not been set from the settings, so
        ''' the setter leaves credentials alone.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' If the setting holds Nothing, both the Url setter and the check below see Nothing
            ' and return False. The non-local branch then runs and the flag becomes True.
            Me.Url = My.MySettings.Default.kupgrade_it_bralalio_di_airRelevation_RelevationService
            ' A malformed URL in settings throws here, because IsLocalFileSystemWebService parses
            ' it with New Uri.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' Example: a setting that names host localhost on port 8080 passes the check,
                ' because 8080 is at least 1024. The client then sends the default credentials of
                ' the current security context.
                Me.UseDefaultCredentials = true
                ' This line must follow the assignment above. The UseDefaultCredentials setter
                ' sets the flag to True, and this line resets it. The False value marks the
                ' credentials as chosen by the constructor, not by the caller.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a non-local endpoint the flag is True from the start, so later Url changes
                ' never alter the caller's credential choice.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub

        ''' <summary>
        ''' Shadows, not Overrides: this logic runs only through a reference typed as
        ''' RelevationService. Through a SoapHttpClientProtocol reference, the base Url is set with
        ''' no credential handling.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                ' The getter reads straight from the base, so the value returned here is the same
                ' string the base uses for requests.
                Return MyBase.Url
            End Get
            Set
                ' All three tests must hold: the URL being replaced is local, the constructor
                ' rather than a caller chose the credentials, and the new URL is not local.
                ' AndAlso stops at the first False, so the new value is parsed with New Uri only
                ' when the first two tests hold. Only then can a malformed value throw here.
                ' Example: a client built against localhost:8080 and then pointed at a remote host
                ' has default credentials switched off before the new URL is stored.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' This writes the base property directly so the flag stays False. Switching
                    ' back to a local URL later does not turn default credentials on again.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The URL is stored whether or not the credential branch ran. It is parsed only
                ' when the branch conditions reach that parse.
                MyBase.Url = value
            End Set
        End Property

        ''' <summary>
        ''' Any assignment, even False, marks the choice as explicit. After that, Url changes never
        ''' touch credentials.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                ' This returns the base value, which the Url setter can change directly without
                ' going through this property or touching the flag.
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property

        ''' <summary>
        ''' VB backs this event with a hidden field, doWriteYearlyPatientDataCompletedEvent, which
        ''' the completion callback tests. The event is raised only from that callback, so it fires
        ''' for calls started through doWriteYearlyPatientDataAsync and never for the blocking
        ''' method.
        ''' </summary>
        Public Event doWriteYearlyPatientDataCompleted As doWriteYearlyPatientDataCompletedEventHandler

        ''' <summary>
        ''' This event fires only for doEndRelevationAsync calls and carries the
        ''' doEndRelevationResult through its args.
        ''' </summary>
        Public Event doEndRelevationCompleted As doEndRelevationCompletedEventHandler

        Public Event doWriteSemestralPatientDataCompleted As doWriteSemestralPatientDataCompletedEventHandler

        ''' <summary>
        ''' This event delivers the periodInformation of an asynchronous getCurrentPeriod call. It
        ''' is the only way that result reaches the caller.
        ''' </summary>
        Public Event getCurrentPeriodCompleted As getCurrentPeriodCompletedEventHandler

        ''' <summary>
        ''' This event fires for getVersionAsync calls, whose string result arrives only here.
        ''' </summary>
        Public Event getVersionCompleted As getVersionCompletedEventHandler

        Public Event doWritePatientsNumberCompleted As doWritePatientsNumberCompletedEventHandler

        Public Event doWriteQuarter1PatientDataCompleted As doWriteQuarter1PatientDataCompletedEventHandler

        Public Event doWriteStartUpPatientDataCompleted As doWriteStartUpPatientDataCompletedEventHandler

        ''' <summary>
        ''' The authorizationToken from getAuthorizationTokenAsync reaches the caller only through
        ''' this event, because the Async methods return nothing.
        ''' </summary>
        Public Event getAuthorizationTokenCompleted As getAuthorizationTokenCompletedEventHandler

        Public Event doWriteQuarter3PatientDataCompleted As doWriteQuarter3PatientDataCompletedEventHandler

        ''' <summary>
        ''' Document/literal wrapped with an empty SOAPAction. Parameters are Unqualified, so child
        ''' elements carry no namespace. Changing Form, the namespaces or the parameter names
        ''' changes the XML the service must match.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://air.di.bralalio.it/", ResponseNamespace:="http://air.di.bralalio.it/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doWriteYearlyPatientData(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal securityToken As authorizationToken, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal MMGCodFisc As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal relevation As yearlyRelevation, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal year As Integer) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> Boolean
            ' Invoke maps arguments by position. The array order must match the parameter order of
            ' this method. results(0) is the "return" element.
            Dim results() As Object = Me.Invoke("doWriteYearlyPatientData", New Object() {securityToken, MMGCodFisc, relevation, year})
            ' Invoke throws a SoapException when the service answers with a fault and a
            ' WebException when the transport fails. Reaching this line means a response was read,
            ' and the Boolean is whatever the service put in its return element.
            Return CType(results(0),Boolean)
        End Function

        ''' <summary>
        ''' Passes Nothing as userState. Use the longer overload to tag a call so it can be matched
        ''' in the Completed event or cancelled with CancelAsync.
        ''' </summary>
        Public Overloads Sub doWriteYearlyPatientDataAsync(ByVal securityToken As authorizationToken, ByVal MMGCodFisc As String, ByVal relevation As yearlyRelevation, ByVal year As Integer)
            ' This overload delegates to the five-argument one, so both share one callback field
            ' and one Completed event.
            Me.doWriteYearlyPatientDataAsync(securityToken, MMGCodFisc, relevation, year, Nothing)
        End Sub

        ''' <summary>
        ''' The method returns as soon as the request is started. The outcome arrives only through
        ''' doWriteYearlyPatientDataCompleted, and errors from the request itself come in the event
        ''' args' Error rather than as an exception from this call.
        ''' </summary>
        Public Overloads Sub doWriteYearlyPatientDataAsync(ByVal securityToken As authorizationToken, ByVal MMGCodFisc As String, ByVal relevation As yearlyRelevation, ByVal year As Integer, ByVal userState As Object)
            ' The delegate is built on first use and kept, so every later asynchronous call of
            ' this operation passes the same delegate to InvokeAsync.
            If (Me.doWriteYearlyPatientDataOperationCompleted Is Nothing) Then
                Me.doWriteYearlyPatientDataOperationCompleted = AddressOf Me.OndoWriteYearlyPatientDataOperationCompleted
            End If
            ' userState identifies this pending call. Calls running at the same time on one
            ' instance need distinct userState objects, since the base class rejects a state
            ' object that is already in use.
            Me.InvokeAsync("doWriteYearlyPatientData", New Object() {securityToken, MMGCodFisc, relevation, year}, Me.doWriteYearlyPatientDataOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Runs through the SynchronizationContext captured when the Async method was called. In
        ''' Windows Forms that is the UI thread if the call started there.
        ''' </summary>
        Private Sub OndoWriteYearlyPatientDataOperationCompleted(ByVal arg As Object)
            ' Tests the event's hidden backing field. With no handler attached, the result and any
            ' error or cancellation of the call are discarded.
            If (Not (Me.doWriteYearlyPatientDataCompletedEvent) Is Nothing) Then
                ' The base class passes InvokeCompletedEventArgs as the callback argument. Reading
                ' Result on the derived args rethrows invokeArgs.Error if the call failed.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState pass through unchanged. RaiseEvent runs
                ' the attached handlers one after another in this callback, and each handler sees
                ' the same args object.
                RaiseEvent doWriteYearlyPatientDataCompleted(Me, New doWriteYearlyPatientDataCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' This operation uses the same binding settings as doWriteYearlyPatientData: an empty
        ''' SOAPAction, a literal wrapped body, and the service namespace on both the request and
        ''' response wrappers.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://air.di.bralalio.it/", ResponseNamespace:="http://air.di.bralalio.it/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doEndRelevation(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal securityToken As authorizationToken, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal MMGCodFisc As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> doEndRelevationResult
            ' Unlike the write operations, ending a relevation returns a doEndRelevationResult
            ' object rather than a Boolean.
            Dim results() As Object = Me.Invoke("doEndRelevation", New Object() {securityToken, MMGCodFisc})
            ' CType of Nothing to a class type yields Nothing without throwing. If results(0) is
            ' Nothing, the caller receives Nothing rather than an exception.
            Return CType(results(0),doEndRelevationResult)
        End Function

        Public Overloads Sub doEndRelevationAsync(ByVal securityToken As authorizationToken, ByVal MMGCodFisc As String)
            ' A call started this way carries Nothing as userState, so its Completed event cannot
            ' tell it apart from other untagged calls.
            Me.doEndRelevationAsync(securityToken, MMGCodFisc, Nothing)
        End Sub

        Public Overloads Sub doEndRelevationAsync(ByVal securityToken As authorizationToken, ByVal MMGCodFisc As String, ByVal userState As Object)
            If (Me.doEndRelevationOperationCompleted Is Nothing) Then
                ' The delegate is created once per instance and reused by every later
                ' doEndRelevationAsync call.
                Me.doEndRelevationOperationCompleted = AddressOf Me.OndoEndRelevationOperationCompleted
            End If
            ' The array holds only the token and the fiscal code, in the order of
            ' doEndRelevation's parameters.
            Me.InvokeAsync("doEndRelevation", New Object() {securityToken, MMGCodFisc}, Me.doEndRelevationOperationCompleted, userState)
        End Sub

        Private Sub OndoEndRelevationOperationCompleted(ByVal arg As Object)
            ' When no handler is attached, the doEndRelevationResult of an asynchronous call is
            ' dropped, along with any error.
            If (Not (Me.doEndRelevationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The args object receives the raw Results array, so the result of an asynchronous
                ' call is reached through the event args, not through a return value.
                RaiseEvent doEndRelevationCompleted(Me, New doEndRelevationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://air.di.bralalio.it/", ResponseNamespace:="http://air.di.bralalio.it/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doWriteSemestralPatientData(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal securityToken As authorizationToken, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal MMGCodFisc As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal relevation As semestralRelevation, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal year As Integer) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> Boolean
            ' Semestral data travel as a semestralRelevation. Apart from that type and the
            ' operation name, the call matches the yearly write, including the argument order.
            Dim results() As Object = Me.Invoke("doWriteSemestralPatientData", New Object() {securityToken, MMGCodFisc, relevation, year})
            ' As with the other writes, a fault surfaces as an exception from Invoke, so this
            ' Boolean comes only from a parsed response.
            Return CType(results(0),Boolean)
        End Function

        ''' <summary>
        ''' This overload passes Nothing as userState and forwards to the five-argument overload.
        ''' </summary>
        Public Overloads Sub doWriteSemestralPatientDataAsync(ByVal securityToken As authorizationToken, ByVal MMGCodFisc As String, ByVal relevation As semestralRelevation, ByVal year As Integer)
            Me.doWriteSemestralPatientDataAsync(securityToken, MMGCodFisc, relevation, year, Nothing)
        End Sub

        Public Overloads Sub doWriteSemestralPatientDataAsync(ByVal securityToken As authorizationToken, ByVal MMGCodFisc As String, ByVal relevation As semestralRelevation, ByVal year As Integer, ByVal userState As Object)
            ' The delegate is created lazily and reused afterwards, as for every other operation.
            If (Me.doWriteSemestralPatientDataOperationCompleted Is Nothing) Then
                Me.doWriteSemestralPatientDataOperationCompleted = AddressOf Me.OndoWriteSemestralPatientDataOperationCompleted
            End If
            ' The argument order must stay token, fiscal code, relevation, year to match the
            ' blocking method's parameters.
            Me.InvokeAsync("doWriteSemestralPatientData", New Object() {securityToken, MMGCodFisc, relevation, year}, Me.doWriteSemestralPatientDataOperationCompleted, userState)
        End Sub

        Private Sub OndoWriteSemestralPatientDataOperationCompleted(ByVal arg As Object)
            ' With no handler attached, the outcome of the semestral write, including any error,
            ' is discarded.
            If (Not (Me.doWriteSemestralPatientDataCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent doWriteSemestralPatientDataCompleted(Me, New doWriteSemestralPatientDataCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://air.di.bralalio.it/", ResponseNamespace:="http://air.di.bralalio.it/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getCurrentPeriod(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal securityToken As authorizationToken, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal MMGCodFisc As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> periodInformation
            ' This call takes the same token and fiscal code as doEndRelevation, and the answer is
            ' a periodInformation object.
            Dim results() As Object = Me.Invoke("getCurrentPeriod", New Object() {securityToken, MMGCodFisc})
            ' A Nothing in results(0) is returned as Nothing, because CType of Nothing to a class
            ' type does not throw.
            Return CType(results(0),periodInformation)
        End Function

        Public Overloads Sub getCurrentPeriodAsync(ByVal securityToken As authorizationToken, ByVal MMGCodFisc As String)
            ' The untagged overload forwards Nothing as userState.
            Me.getCurrentPeriodAsync(securityToken, MMGCodFisc, Nothing)
        End Sub

        Public Overloads Sub getCurrentPeriodAsync(ByVal securityToken As authorizationToken, ByVal MMGCodFisc As String, ByVal userState As Object)
            If (Me.getCurrentPeriodOperationCompleted Is Nothing) Then
                Me.getCurrentPeriodOperationCompleted = AddressOf Me.OngetCurrentPeriodOperationCompleted
            End If
            ' The argument array matches the blocking getCurrentPeriod: the token first, then the
            ' fiscal code.
            Me.InvokeAsync("getCurrentPeriod", New Object() {securityToken, MMGCodFisc}, Me.getCurrentPeriodOperationCompleted, userState)
        End Sub

        Private Sub OngetCurrentPeriodOperationCompleted(ByVal arg As Object)
            ' Without a handler, the periodInformation of an asynchronous call is lost.
            If (Not (Me.getCurrentPeriodCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getCurrentPeriodCompleted(Me, New getCurrentPeriodCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://air.di.bralalio.it/", ResponseNamespace:="http://air.di.bralalio.it/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getVersion() As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' getVersion takes no token and no fiscal code. New Object(-1) {} is a zero-length
            ' array, because -1 is the upper bound.
            Dim results() As Object = Me.Invoke("getVersion", New Object(-1) {})
            ' A Nothing in results(0) becomes a Nothing string, because CType of Nothing to String
            ' yields Nothing.
            Return CType(results(0),String)
        End Function

        Public Overloads Sub getVersionAsync()
            ' Nothing is passed as userState, so this call cannot be singled out later by
            ' CancelAsync.
            Me.getVersionAsync(Nothing)
        End Sub

        ''' <summary>
        ''' This operation has no inputs, so its Async form is the only one that takes just
        ''' userState.
        ''' </summary>
        Public Overloads Sub getVersionAsync(ByVal userState As Object)
            If (Me.getVersionOperationCompleted Is Nothing) Then
                Me.getVersionOperationCompleted = AddressOf Me.OngetVersionOperationCompleted
            End If
            ' A fresh zero-length array is built for each call, as in the blocking getVersion.
            Me.InvokeAsync("getVersion", New Object(-1) {}, Me.getVersionOperationCompleted, userState)
        End Sub

        Private Sub OngetVersionOperationCompleted(ByVal arg As Object)
            ' As in the other callbacks, the version string is discarded when no handler is
            ' attached.
            If (Not (Me.getVersionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getVersionCompleted(Me, New getVersionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://air.di.bralalio.it/", ResponseNamespace:="http://air.di.bralalio.it/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doWritePatientsNumber(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal securityToken As authorizationToken, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal MMGCodFisc As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal patientsInIntegratedDiabetesCare As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal patientsInCare As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal updateTime As Date) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> Boolean
            ' updateTime is serialized by XmlSerializer as xs:dateTime. Its Kind decides whether a
            ' local offset, "Z" or no offset is written.
            Dim results() As Object = Me.Invoke("doWritePatientsNumber", New Object() {securityToken, MMGCodFisc, patientsInIntegratedDiabetesCare, patientsInCare, updateTime})
            ' The return value reports only what the service put in its return element. The two
            ' counts sent above are passed through without any checks in this client.
            Return CType(results(0),Boolean)
        End Function

        Public Overloads Sub doWritePatientsNumberAsync(ByVal securityToken As authorizationToken, ByVal MMGCodFisc As String, ByVal patientsInIntegratedDiabetesCare As Integer, ByVal patientsInCare As Integer, ByVal updateTime As Date)
            ' This overload forwards all five values and Nothing as userState.
            Me.doWritePatientsNumberAsync(securityToken, MMGCodFisc, patientsInIntegratedDiabetesCare, patientsInCare, updateTime, Nothing)
        End Sub

        Public Overloads Sub doWritePatientsNumberAsync(ByVal securityToken As authorizationToken, ByVal MMGCodFisc As String, ByVal patientsInIntegratedDiabetesCare As Integer, ByVal patientsInCare As Integer, ByVal updateTime As Date, ByVal userState As Object)
            ' The delegate is created once and reused for later calls of this operation.
            If (Me.doWritePatientsNumberOperationCompleted Is Nothing) Then
                Me.doWritePatientsNumberOperationCompleted = AddressOf Me.OndoWritePatientsNumberOperationCompleted
            End If
            ' The five values go in the same order as the blocking call. updateTime is boxed as a
            ' Date, and its Kind still shapes the serialized value.
            Me.InvokeAsync("doWritePatientsNumber", New Object() {securityToken, MMGCodFisc, patientsInIntegratedDiabetesCare, patientsInCare, updateTime}, Me.doWritePatientsNumberOperationCompleted, userState)
        End Sub

        Private Sub OndoWritePatientsNumberOperationCompleted(ByVal arg As Object)
            ' With no handler attached, the result of an asynchronous count write is discarded.
            If (Not (Me.doWritePatientsNumberCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent doWritePatientsNumberCompleted(Me, New doWritePatientsNumberCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://air.di.bralalio.it/", ResponseNamespace:="http://air.di.bralalio.it/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doWriteQuarter1PatientData(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal securityToken As authorizationToken, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal MMGCodFisc As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal relevation As quarterRelevation, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal year As Integer) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> Boolean
            ' Quarter 1 and quarter 3 share the quarterRelevation type. Only the operation name
            ' tells the service which quarter the data belongs to.
            Dim results() As Object = Me.Invoke("doWriteQuarter1PatientData", New Object() {securityToken, MMGCodFisc, relevation, year})
            ' A fault from the service throws from Invoke, so this line is reached only with a
            ' parsed answer.
            Return CType(results(0),Boolean)
        End Function

        Public Overloads Sub doWriteQuarter1PatientDataAsync(ByVal securityToken As authorizationToken, ByVal MMGCodFisc As String, ByVal relevation As quarterRelevation, ByVal year As Integer)
            ' This overload forwards to the tagged overload with Nothing as userState.
            Me.doWriteQuarter1PatientDataAsync(securityToken, MMGCodFisc, relevation, year, Nothing)
        End Sub

        Public Overloads Sub doWriteQuarter1PatientDataAsync(ByVal securityToken As authorizationToken, ByVal MMGCodFisc As String, ByVal relevation As quarterRelevation, ByVal year As Integer, ByVal userState As Object)
            ' The delegate is created lazily and reused afterwards.
            If (Me.doWriteQuarter1PatientDataOperationCompleted Is Nothing) Then
                Me.doWriteQuarter1PatientDataOperationCompleted = AddressOf Me.OndoWriteQuarter1PatientDataOperationCompleted
            End If
            ' The operation name in this call picks quarter 1. The arguments are the same as in
            ' the quarter 3 call.
            Me.InvokeAsync("doWriteQuarter1PatientData", New Object() {securityToken, MMGCodFisc, relevation, year}, Me.doWriteQuarter1PatientDataOperationCompleted, userState)
        End Sub

        Private Sub OndoWriteQuarter1PatientDataOperationCompleted(ByVal arg As Object)
            ' Without a handler, the outcome of an asynchronous quarter 1 write is dropped.
            If (Not (Me.doWriteQuarter1PatientDataCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent doWriteQuarter1PatientDataCompleted(Me, New doWriteQuarter1PatientDataCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://air.di.bralalio.it/", ResponseNamespace:="http://air.di.bralalio.it/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doWriteStartUpPatientData(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal securityToken As authorizationToken, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal MMGCodFisc As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal relevation As startupRelevation, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal year As Integer) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> Boolean
            ' startupRelevation is the argument type here. Otherwise the call has the same shape
            ' as the yearly and semestral writes.
            Dim results() As Object = Me.Invoke("doWriteStartUpPatientData", New Object() {securityToken, MMGCodFisc, relevation, year})
            ' The Boolean comes from the service's return element. Errors come back as exceptions
            ' from Invoke, not as False.
            Return CType(results(0),Boolean)
        End Function

        Public Overloads Sub doWriteStartUpPatientDataAsync(ByVal securityToken As authorizationToken, ByVal MMGCodFisc As String, ByVal relevation As startupRelevation, ByVal year As Integer)
            ' This overload passes Nothing as userState to the tagged overload.
            Me.doWriteStartUpPatientDataAsync(securityToken, MMGCodFisc, relevation, year, Nothing)
        End Sub

        Public Overloads Sub doWriteStartUpPatientDataAsync(ByVal securityToken As authorizationToken, ByVal MMGCodFisc As String, ByVal relevation As startupRelevation, ByVal year As Integer, ByVal userState As Object)
            ' The delegate is built on the first startup write and reused for later ones.
            If (Me.doWriteStartUpPatientDataOperationCompleted Is Nothing) Then
                Me.doWriteStartUpPatientDataOperationCompleted = AddressOf Me.OndoWriteStartUpPatientDataOperationCompleted
            End If
            ' The array order matches the blocking doWriteStartUpPatientData.
            Me.InvokeAsync("doWriteStartUpPatientData", New Object() {securityToken, MMGCodFisc, relevation, year}, Me.doWriteStartUpPatientDataOperationCompleted, userState)
        End Sub

        Private Sub OndoWriteStartUpPatientDataOperationCompleted(ByVal arg As Object)
            ' With no handler attached, the startup write's outcome is discarded.
            If (Not (Me.doWriteStartUpPatientDataCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent doWriteStartUpPatientDataCompleted(Me, New doWriteStartUpPatientDataCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://air.di.bralalio.it/", ResponseNamespace:="http://air.di.bralalio.it/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getAuthorizationToken(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal MMGCodFisc As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal AuthenticationToken As authenticationToken) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> authorizationToken
            ' This is the only operation that takes an authenticationToken, and the fiscal code
            ' comes first here. Its result has the authorizationToken type that the other
            ' operations take as securityToken.
            Dim results() As Object = Me.Invoke("getAuthorizationToken", New Object() {MMGCodFisc, AuthenticationToken})
            ' A Nothing in results(0) is returned as Nothing and is not checked here before a
            ' caller passes it on as a securityToken.
            Return CType(results(0),authorizationToken)
        End Function

        Public Overloads Sub getAuthorizationTokenAsync(ByVal MMGCodFisc As String, ByVal AuthenticationToken As authenticationToken)
            ' In asynchronous use, the token exists only once getAuthorizationTokenCompleted has
            ' fired. A write that needs it can start only after that handler has run.
            Me.getAuthorizationTokenAsync(MMGCodFisc, AuthenticationToken, Nothing)
        End Sub

        Public Overloads Sub getAuthorizationTokenAsync(ByVal MMGCodFisc As String, ByVal AuthenticationToken As authenticationToken, ByVal userState As Object)
            ' The delegate is created on the first asynchronous token request and reused
            ' afterwards.
            If (Me.getAuthorizationTokenOperationCompleted Is Nothing) Then
                Me.getAuthorizationTokenOperationCompleted = AddressOf Me.OngetAuthorizationTokenOperationCompleted
            End If
            ' The fiscal code comes first in this array as well, matching the parameter order of
            ' the blocking call.
            Me.InvokeAsync("getAuthorizationToken", New Object() {MMGCodFisc, AuthenticationToken}, Me.getAuthorizationTokenOperationCompleted, userState)
        End Sub

        Private Sub OngetAuthorizationTokenOperationCompleted(ByVal arg As Object)
            ' Without a handler, the requested token is discarded and never reaches the caller.
            If (Not (Me.getAuthorizationTokenCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getAuthorizationTokenCompleted(Me, New getAuthorizationTokenCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://air.di.bralalio.it/", ResponseNamespace:="http://air.di.bralalio.it/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doWriteQuarter3PatientData(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal securityToken As authorizationToken, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal MMGCodFisc As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal relevation As quarterRelevation, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal year As Integer) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> Boolean
            ' Same argument shape as doWriteQuarter1PatientData. Sending data through the wrong
            ' one files it under the other quarter.
            Dim results() As Object = Me.Invoke("doWriteQuarter3PatientData", New Object() {securityToken, MMGCodFisc, relevation, year})
            ' Reaching this line means the service answered without a fault. The Boolean is its
            ' return element.
            Return CType(results(0),Boolean)
        End Function

        Public Overloads Sub doWriteQuarter3PatientDataAsync(ByVal securityToken As authorizationToken, ByVal MMGCodFisc As String, ByVal relevation As quarterRelevation, ByVal year As Integer)
            ' This overload forwards to the tagged overload with Nothing as userState.
            Me.doWriteQuarter3PatientDataAsync(securityToken, MMGCodFisc, relevation, year, Nothing)
        End Sub

        Public Overloads Sub doWriteQuarter3PatientDataAsync(ByVal securityToken As authorizationToken, ByVal MMGCodFisc As String, ByVal relevation As quarterRelevation, ByVal year As Integer, ByVal userState As Object)
            ' The delegate is created lazily, once per instance.
            If (Me.doWriteQuarter3PatientDataOperationCompleted Is Nothing) Then
                Me.doWriteQuarter3PatientDataOperationCompleted = AddressOf Me.OndoWriteQuarter3PatientDataOperationCompleted
            End If
            ' The operation name picks quarter 3. The arguments are the same as in the quarter 1
            ' call.
            Me.InvokeAsync("doWriteQuarter3PatientData", New Object() {securityToken, MMGCodFisc, relevation, year}, Me.doWriteQuarter3PatientDataOperationCompleted, userState)
        End Sub

        Private Sub OndoWriteQuarter3PatientDataOperationCompleted(ByVal arg As Object)
            ' With no handler attached, the outcome of an asynchronous quarter 3 write is dropped.
            If (Not (Me.doWriteQuarter3PatientDataCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent doWriteQuarter3PatientDataCompleted(Me, New doWriteQuarter3PatientDataCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Cancels the pending call started with this userState. Its Completed event, if handled,
        ''' then reports Cancelled = True.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' This method forwards to the base, which finds the pending call by the userState
            ' passed when it was started. Calls started with Nothing as userState cannot be
            ' targeted individually.
            MyBase.CancelAsync(userState)
        End Sub

        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' A Nothing URL returns False without parsing.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                ' Returning False here lets the constructor and the Url setter run before any URL
                ' is stored, when MyBase.Url is still Nothing.
                Return false
            End If
            ' A relative or malformed string throws UriFormatException here rather than returning
            ' False.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                ' Only this outcome makes the constructor turn default credentials on and lets the
                ' Url setter turn them off again.
                Return true
            End If
            ' Any other host, or any port below 1024, counts as non-local. A file URI, whose Port
            ' is -1, also counts as non-local.
            Return false
        End Function
    End Class

End Namespace
